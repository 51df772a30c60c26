' Edits, in a DevExpress grid, the rows of the configuration table that a dashboard (Tablero)
' names in ARCHIVOCONFIGURACION, and writes them back through a SqlDataAdapter inside one
' transaction. The first Activated runs the loaders in a fixed order. The loaders guarded by
' bContinua skip their work once an earlier one clears it, which also leaves saving and the grid
' disabled. Editor key and click events open lookups for accounts, operators, departments and
' annexes that write into the focused row. Rows can round-trip through a temporary Excel file, and
' insert, upload and save number RENGLON in steps of 100.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms

Public Class xEBC320011
    ''' <summary>
    ''' Replaced in CargaConfiguracion by an adapter over SELECT * from the configuration table. The
    ''' save later binds whichever of this adapter's insert, update and delete commands are set to
    ''' the save transaction.
    ''' </summary>
    Dim daConfig As New DataAccess.CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
    ''' <summary>
    ''' Full path of the last exported workbook. The upload reads this file, so it only has data
    ''' once an export in this form instance has set the path; that export is also what enables the
    ''' upload button.
    ''' </summary>
    Private m_TempFileName As String = ""

#Region "Variables Globales"
    ''' <summary>
    ''' Index, in the grid's bound DataView, of the row last right-clicked. The context-menu delete
    ''' and insert use it, and InsertRecord uses it as the table position even when the account
    ''' lookup calls it.
    ''' </summary>
    Private DataSourceRowHandle As Integer
    ''' <summary>
    ''' When True, a successful save disposes the form. The Crystal editing button clears it around
    ''' its own save so the form stays open.
    ''' </summary>
    Private lSalir As Boolean = True
    ''' <summary>
    ''' Read only when CargaConfiguracion builds Tablero, so IdTablero must be set before the form
    ''' is first activated.
    ''' </summary>
    Private IdTablero_ As Int32
    Private m_AdvancedMode As Boolean
    Private dgTS As DataGridTableStyle
    Private dtSource As DataTable
    ''' <summary>
    ''' Set by the constructor and cleared by the first Activated, so the loading sequence runs
    ''' once. Activated fires again whenever the form regains focus, for example after a lookup
    ''' dialog closes.
    ''' </summary>
    Private Inicio_ As Boolean
    ''' <summary>
    ''' Level rows from Tablero.GetNiveles. Each row carries COLUMNA and TIPO; the rows of TIPO
    ''' NIVEL are sorted by ORDEN and also supply COL_DESCRI.
    ''' </summary>
    Private dtNiveles As DataTable
    ''' <summary>
    ''' After CargaTablasPrincipales this holds only the schema of the work-space header table.
    ''' CargaDeptos reads a column type from it, and Activated releases it once SortearTabla has
    ''' copied it.
    ''' </summary>
    Private dtDatos As DataTable
    ''' <summary>
    ''' Sorted copy given to the catalog form as its Catalogo, and only while that form has none.
    ''' </summary>
    Private dtDatosSorteados As DataTable
    ''' <summary>
    ''' Operator list built by CargaOperadores and shown by the operator lookups.
    ''' </summary>
    Private dtOperadores As DataTable
    ''' <summary>
    ''' Distinct department values from the work-space table. The department lookup uses them, as
    ''' does the check made on leaving the department cell.
    ''' </summary>
    Private dtDepartamento As DataTable
    ''' <summary>
    ''' Cleared by any loader that fails, after which the loaders guarded by it skip their work.
    ''' Activated sets the save button and the grid enablement from it.
    ''' </summary>
    Private bContinua As Boolean
    ''' <summary>
    ''' Created on first use and then kept, so the selections and values it holds carry over between
    ''' account lookups.
    ''' </summary>
    Private frmCatalogo As xEBC330011
    Private oThread As System.Threading.Thread
    ''' <summary>
    ''' Header table name of the work-space book. It is the source of the departments and is passed
    ''' to the catalog form as TablaDatos.
    ''' </summary>
    Private TablaDatos_ As String
    ''' <summary>
    ''' Column of the first TIPO DEPTO level, or Nothing when the board has none. TipoColDepto holds
    ''' that column's .NET type name, which decides the quoting in the department check.
    ''' </summary>
    Private ColDepto As String
    Private TipoColDepto As String
    ''' <summary>
    ''' Board loaded from IdTablero_. It supplies the configuration table name, the level rows, the
    ''' AllowZeros flag and the board list for the annex help.
    ''' </summary>
    Private Tablero As CoreFoundation.eBook.CLS_TABLEROCONTROL

    ''' <summary>
    ''' Master catalog book, or Nothing when none exists. In that case no account numbers are looked
    ''' up and ObtenNumeroCuentaContable returns an empty string.
    ''' </summary>
    Private bookInfo_CatalogoMaestro As CLS_BookInfo = Nothing
    ''' <summary>
    ''' Distinct master catalog rows holding CUENTA, DESCRIPCION, CTA1 to CTA8, TIPO and NIVEL. The
    ''' F6 lookup lists these rows and ObtenNumeroCuentaContable searches them.
    ''' </summary>
    Private dtAyudaWorkSpaceF6 As DataTable = Nothing
    ''' <summary>
    ''' An upload sets this and a successful save clears it, so the first save after an upload
    ''' empties the configuration table first.
    ''' </summary>
    Private lImportadosDesdeExcel As Boolean = False
#End Region

    ''' <summary>
    ''' Write-only; see IdTablero_ for when it has to be set.
    ''' </summary>
    Public WriteOnly Property IdTablero() As Int32
        Set(ByVal Value As Int32)
            IdTablero_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by CargaColumnStyle to show the department column, and passed on to the Crystal field
    ''' editor. It must be set before the first activation to affect the grid.
    ''' </summary>
    Public Property AdvancedMode() As Boolean
        Get
            Return m_AdvancedMode
        End Get
        Set(ByVal Value As Boolean)
            m_AdvancedMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Inicio_ is raised here so that the first Activated performs the load.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Inicio_ = True
    End Sub

    ''' <summary>
    ''' Runs the load once. The configuration rows come first, because the Tablero created there is
    ''' used by every later step. Then come the levels and work-space schema, the operators, the
    ''' filters, sorting, grid binding, the shared-board notice and finally the master catalog for
    ''' F6.
    ''' </summary>
    Private Sub xEBC320011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try
            If Inicio_ Then

                FormNameBarStaticItem.Caption = Me.Name

                ' Reset to True so the loaders start; any of them may clear it.
                bContinua = True
                Inicio_ = False

                ' Kept disabled while loading; the Finally sets it from bContinua.
                SaveBarButtonItem.Enabled = False

                ' Each loader closes the wait form in its Finally, and the next loader reopens it
                ' when it is not visible, so the caption follows the current step.
                SplashScreenManager1.ShowWaitForm()
                Application.DoEvents()
                ' Carga datos de la configuración
                CargaConfiguracion()
                CargaTablasPrincipales()
                CargaOperadores()
                ' Si no hay errores
                CargaFiltrosWS()

                ' Because dtDatos holds only the zero-row schema, the result has the work-space
                ' columns and no rows. It is Nothing when the board has no NIVEL levels.
                dtDatosSorteados = SortearTabla(dtDatos)

                ' Released only after CargaDeptos, which runs inside CargaTablasPrincipales, has
                ' read the department column type from it.
                If dtDatos IsNot Nothing Then
                    dtDatos.Clear()
                    dtDatos = Nothing
                End If

                ' Si permite seguir...
                Me.WindowState = FormWindowState.Maximized
                CargaColumnStyle()
                ' ALLOWZEROS is shown here, and the save writes it back through update_AllowZeros.
                chkAllowCeros.Checked = Tablero.ALLOWZEROS

                AffectedDashBoards()

                ' Any failure while loading the master catalog is ignored, so the form still
                ' opens. The F6 lookup and the account-number lookup then lack their data.
                Try
                    Dim cbook As New CLS_Book
                    bookInfo_CatalogoMaestro = cbook.GetBook("CatalogoMaestro")

                    If bookInfo_CatalogoMaestro IsNot Nothing Then

                        ' Grouping by every selected column makes each distinct catalog row appear
                        ' once, ordered by CUENTA.
                        Dim Query As String = "SELECT CUENTA, DESCRIPCION, CTA1, CTA2,CTA3,CTA4,CTA5,CTA6,CTA7,CTA8,TIPO,NIVEL"
                        Query &= " FROM " + bookInfo_CatalogoMaestro.HeaderTableName
                        Query &= " GROUP BY CUENTA, DESCRIPCION, CTA1, CTA2,CTA3,CTA4,CTA5,CTA6,CTA7,CTA8,TIPO,NIVEL"
                        Query &= " ORDER BY CUENTA"
                        dtAyudaWorkSpaceF6 = DataAccess.SqlHelper.ExecuteDatatable(Query, [GLOBAL].CONFIG.SystemConnectionString)
                    End If

                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la funcion xEBC320011_Activated(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleared again here, so a load that threw is not retried on the next activation. The
            ' form then stays with save and grid disabled whenever bContinua is False.
            Inicio_ = False
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
            SaveBarButtonItem.Enabled = bContinua
            grpAreaTrabajo.Enabled = bContinua
        End Try

    End Sub
    ''' <summary>
    ''' Renumbers the rows and writes all pending changes in one transaction. It then stores the
    ''' AllowZeros choice, lists the boards that share the configuration table and, when lSalir is
    ''' True, disposes the form. Errors show a message and are not rethrown to the caller.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick

        Dim mensaje As String = ""
        Dim dtConfig As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rows are taken in RENGLON order, without the deleted ones, and numbered 100, 200,
            ' 300 and so on. For example, RENGLON 100, 150 and 400 become 100, 200 and 300, so the
            ' stored numbers follow the grid order.
            Dim rows As DataRow() = dtSource.Select("", "RENGLON", DataViewRowState.CurrentRows)

            For idx As Integer = 0 To rows.Length - 1
                rows(idx)("RENGLON") = (idx + 1) * 100
            Next

            ' The delete and the adapter's writes share one transaction, so a failed update rolls
            ' the delete back too, and the rows keep their changes for the next save.
            Dim cn As New System.Data.SqlClient.SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
            cn.Open()
            Dim tr As System.Data.SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                ' Borrar la tabla de configuración.
                If lImportadosDesdeExcel Then
                    ' After an upload the grid rows were dropped with Rows.Clear, which leaves no
                    ' Deleted rows for the adapter. The stored rows are therefore removed here,
                    ' and every uploaded row, being Added, is inserted.
                    Dim Qry As String = "DELETE FROM " + Tablero.ARCHIVOCONFIGURACION
                    SqlHelper.ExecuteNonQuery(Qry, cn, tr, 30)
                End If

                For Each cmd As System.Data.SqlClient.SqlCommand In {daConfig.DataAdapter.InsertCommand, daConfig.DataAdapter.UpdateCommand, daConfig.DataAdapter.DeleteCommand}
                    If cmd IsNot Nothing Then cmd.Connection = cn : cmd.Transaction = tr
                Next
                ' With False, the adapter leaves each written row in its Added, Modified or
                ' Deleted state. Accepting rows during Update would mark them as saved even if the
                ' transaction were then rolled back.
                daConfig.DataAdapter.AcceptChangesDuringUpdate = False
                daConfig.DataAdapter.Update(dtSource)
                tr.Commit()
                ' Accepted only after the commit; this also removes the Deleted rows from
                ' dtSource.
                dtSource.AcceptChanges()
            Catch
                tr.Rollback()
                Throw
            Finally
                cn.Close()
            End Try
            ' Reached only after a commit, so a failed save keeps the flag and the next save
            ' empties the table again.
            lImportadosDesdeExcel = False
            ' Stored outside the transaction, after the rows are committed.
            Tablero.update_AllowZeros(chkAllowCeros.Checked)

            dtConfig = CoreFoundation.eBook.CLS_TABLEROCONTROL.FindbyConfigFile(Tablero.ARCHIVOCONFIGURACION)
            ' Any board found is listed here. AffectedDashBoards, by contrast, lists boards only
            ' when more than one is found.
            If dtConfig IsNot Nothing AndAlso dtConfig.Rows.Count > 0 Then
                Dim dr As DataRow
                For Each dr In dtConfig.Rows
                    ' Names are joined with line breaks, with none before the first, so boards A
                    ' and B give A followed by B on the next line.
                    mensaje = mensaje & IIf(mensaje.Trim() <> String.Empty, vbCrLf & dr("nombre20").ToString().Trim(), dr("nombre20").ToString().Trim())
                Next
            End If

            MessageBox.Show("Configuración guardada exitosamente." & IIf(mensaje.Trim <> String.Empty, vbCrLf & vbCrLf & "Los siguientes tableros fueron afectados: " & vbCrLf & mensaje, ""), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If lSalir Then
                Me.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la funcion btnGuardar_Click(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The Nivel and C100 editors share these handlers. F4 opens the catalog tree, F6 opens the
    ''' flat master catalog, double-click and the edit button open the tree, and key presses accept
    ''' digits only.
    ''' </summary>
    Private Sub NivelRepositoryItemButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles NivelRepositoryItemButtonEdit.KeyDown, C100RepositoryItemButtonEdit.KeyDown
        CuentaColumn_Keydown(sender, e)
    End Sub
    Private Sub NivelRepositoryItemButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles NivelRepositoryItemButtonEdit.ButtonClick, C100RepositoryItemButtonEdit.ButtonClick
        AccountHelp(sender)
    End Sub
    Private Sub NivelRepositoryItemButtonEdit_Enter(sender As Object, e As EventArgs) Handles NivelRepositoryItemButtonEdit.Enter, C100RepositoryItemButtonEdit.Enter
        SetProgramMessage("<F4> Para obtener ayuda de este campo      <F6> Ayuda avanzada")
    End Sub
    ''' <summary>
    ''' Leave clears the status message for the Nivel, C100 and Anexo editors.
    ''' </summary>
    Private Sub NivelRepositoryItemButtonEdit_Leave(sender As Object, e As EventArgs) Handles NivelRepositoryItemButtonEdit.Leave, C100RepositoryItemButtonEdit.Leave, AnexoRepositoryItemTextEdit.Leave
        Column_Leave(sender, e)
    End Sub
    Private Sub NivelRepositoryItemButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles NivelRepositoryItemButtonEdit.DoubleClick, C100RepositoryItemButtonEdit.DoubleClick
        CuentaColumn_DoubleClick(sender, e)
    End Sub
    Private Sub NivelRepositoryItemButtonEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NivelRepositoryItemButtonEdit.KeyPress, C100RepositoryItemButtonEdit.KeyPress
        ColumnNivel_KeyPress_(sender, e)
    End Sub
    ''' <summary>
    ''' Department editor: double-click and F4 open the department list, leaving the cell checks the
    ''' value against that list, and typed characters are discarded.
    ''' </summary>
    Private Sub DeptoRepositoryItemTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles DeptoRepositoryItemTextEdit.DoubleClick
        DeptHelp(sender)
    End Sub
    Private Sub DeptoRepositoryItemTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles DeptoRepositoryItemTextEdit.KeyDown
        DeptoColumn_Keydown(sender, e)
    End Sub
    Private Sub DeptoRepositoryItemTextEdit_Enter(sender As Object, e As EventArgs) Handles DeptoRepositoryItemTextEdit.Enter, AnexoRepositoryItemTextEdit.Enter
        AvisaAyudaColumn_GotFocus(sender, e)
    End Sub
    Private Sub DeptoRepositoryItemTextEdit_Leave(sender As Object, e As EventArgs) Handles DeptoRepositoryItemTextEdit.Leave
        DeptoColumn_Leave(sender, e)
    End Sub
    Private Sub DeptoRepositoryItemTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DeptoRepositoryItemTextEdit.KeyPress
        txtColumn_KeyPress(sender, e)
    End Sub
    ''' <summary>
    ''' Operator editor: double-click, its button and F4 open the operator list, and so does any key
    ''' outside the accepted operators.
    ''' </summary>
    Private Sub Oper1RepositoryItemButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles Oper1RepositoryItemButtonEdit.DoubleClick, Oper1RepositoryItemButtonEdit.ButtonClick
        OperadorColumn_DoubleClick(sender, e)
    End Sub
    Private Sub Oper1RepositoryItemButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Oper1RepositoryItemButtonEdit.KeyDown
        OperadorColumn_Keydown(sender, e)
    End Sub
    Private Sub Oper1RepositoryItemButtonEdit_Enter(sender As Object, e As EventArgs) Handles Oper1RepositoryItemButtonEdit.Enter
        AvisaAyudaColumn_GotFocus(sender, e)
    End Sub
    Private Sub Oper1RepositoryItemButtonEdit_Leave(sender As Object, e As EventArgs) Handles Oper1RepositoryItemButtonEdit.Leave
        Column_Leave(sender, e)
    End Sub
    Private Sub Oper1RepositoryItemButtonEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Oper1RepositoryItemButtonEdit.KeyPress
        Operadores_KeyPress_(sender, e)
    End Sub
    ''' <summary>
    ''' Annex editor: F4 and double-click open the board list, and typed characters are discarded.
    ''' </summary>
    Private Sub AnexoRepositoryItemTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AnexoRepositoryItemTextEdit.KeyDown
        AnexoColumn_Keydown(sender, e)
    End Sub
    Private Sub AnexoRepositoryItemTextEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AnexoRepositoryItemTextEdit.KeyPress
        txtColumn_KeyPress(sender, e)
    End Sub
    Private Sub AnexoRepositoryItemTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles AnexoRepositoryItemTextEdit.DoubleClick
        AnexoColumn_DoubleClick(sender, e)
    End Sub
    ''' <summary>
    ''' Exports the grid's current view to a timestamped .xls in a TEMP folder under the startup
    ''' path. It then opens the file with the program associated with that file type, remembers the
    ''' path and enables the upload. bEnableEvents is lowered for the run, so a click while it is
    ''' False is ignored, and the Finally raises it again.
    ''' </summary>
    Private Sub ExportaExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportaExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.Cursor = Cursors.WaitCursor
                MessageBox.Show("Se abrirá un archivo temporal de excel. Capture dentro de este archivo la información que desea cargar en la configuración. No olvide guardar los cambios realizados en el archivo de excel, para que puedan subir al Sistema.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Generando archivo temporal...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Application.DoEvents()
                ' The yyyyMMddHHmmss stamp gives exports made in different seconds different file
                ' names.
                Dim fileName As String = String.Format("TableroConfig{0}.xls", Format(Now, "yyyyMMddHHmmss"))

                Dim folder As String = String.Format("{0}\TEMP", System.Windows.Forms.Application.StartupPath)
                If Not System.IO.Directory.Exists(folder) Then System.IO.Directory.CreateDirectory(folder)

                ' ToTable copies the rows the view shows, in RENGLON order and without deleted
                ' rows, so unsaved edits are exported too.
                Dim dt As DataTable = CType(ConfigurationGridControl.DataSource, DataView).ToTable()
                ' These columns must exist. A missing one throws here or at SetOrdinal below, and
                ' the export ends in the Catch with a message box.
                dt.Columns.Remove("Id")
                dt.Columns.Remove("OPER2")
                dt.Columns.Remove("OPER3")
                dt.Columns.Remove("D100")

                ' Fixes the first nine columns for the user, and the remaining columns follow
                ' them. The upload matches columns by name, not by position.
                dt.Columns("RENGLON").SetOrdinal(0)
                dt.Columns("CNIVELD").SetOrdinal(1)
                dt.Columns("ENCABEZADO").SetOrdinal(2)
                dt.Columns("DEPARTAMENTO").SetOrdinal(3)
                dt.Columns("OPER1").SetOrdinal(4)
                dt.Columns("PRINT_ROW").SetOrdinal(5)
                dt.Columns("C100").SetOrdinal(6)
                dt.Columns("NVAR").SetOrdinal(7)
                dt.Columns("ANEXO").SetOrdinal(8)

                ' Para evitar que el valor "=" sea interpretado como Formula se le antepone CHR(39) ó '
                For Each row As DataRow In dt.Rows
                    For Each col As DataColumn In dt.Columns
                        ' Values are trimmed before the comparison, so a padded " = " is also
                        ' replaced and loses its spaces.
                        If row(col).ToString().Trim().Equals("=") Then
                            row(col) = "'="
                        End If
                    Next
                Next

                Dim filePath As String = IO.Path.Combine(folder, fileName)
                PROCNASA.BusinessLayer.CLS_Excel.Save2ExcelFile(dt, filePath)

                Dim file As String = String.Format("{0}{1}", Funciones.mod_path_(folder), fileName)
                Dim pi As New System.Diagnostics.ProcessStartInfo()
                Dim pro As New System.Diagnostics.Process()
                ' Starting a process with the workbook as FileName opens it in the associated
                ' program. The form does not wait for that program to close.
                pi.FileName = file
                pi.WorkingDirectory = folder
                pro.StartInfo = pi
                pro.Start()

                ' The upload later opens this same path.
                m_TempFileName = file

                UploadExcelBarButtonItem.Enabled = True

            Catch ex As Exception
                MessageBox.Show(String.Format("DownloadConfigBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaces every grid row with the rows of the first sheet of the exported workbook,
    ''' renumbering RENGLON and converting date columns. Nothing reaches the database until the
    ''' save. Like the export, it is guarded by bEnableEvents.
    ''' </summary>
    Private Sub UploadExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles UploadExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Dim i As Integer = 0
            Try
                Me.Cursor = Cursors.WaitCursor
                SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Generando archivo temporal...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Application.DoEvents()

                'Cargar el archivo de excel en el dataset en memoria.
                Dim fileWorkBook As SpreadsheetGear.IWorkbook = SpreadsheetGear.Factory.GetWorkbook(m_TempFileName)
                ' FormattedText returns cell values as they appear in the sheet. They arrive as
                ' text and are converted on assignment to the typed grid columns, or through the
                ' date patterns below.
                Dim fileDataSet As DataSet = fileWorkBook.GetDataSet(SpreadsheetGear.Data.GetDataFlags.FormattedText)

                If fileDataSet IsNot Nothing AndAlso fileDataSet.Tables.Count > 0 Then
                    Dim dt As DataTable = fileDataSet.Tables(0)

                    ' Decidimos cargar sobre la Tabla que es fuente del GridView
                    ' Obtendremos la Tabla con la que es alimentado el GridView
                    Dim dse_Grid As DataTable = CType(ConfigurationGridControl.DataSource, DataView).Table

                    ' Rows.Clear drops the rows outright instead of marking them Deleted. That is
                    ' why the save issues its own DELETE when lImportadosDesdeExcel is set.
                    If dse_Grid IsNot Nothing AndAlso dse_Grid.Rows.Count > 0 Then
                        ' Eliminamos los registros de la Tabla fuente.
                        dse_Grid.Rows.Clear()
                        lImportadosDesdeExcel = True
                    End If

                    ' Solo se da el formato DateTime a las columnas que lo tengan configurado
                    For Each row As DataRow In dt.Rows
                        i += 1
                        row("RENGLON") = i * 100
                        Dim nRow As DataRow = dse_Grid.NewRow
                        For Each col As DataColumn In dt.Columns
                            ' Each sheet column is looked up by name in the grid table. A name
                            ' with no match returns Nothing and throws, ending the upload in the
                            ' Catch after the grid rows were already cleared.
                            If GetType(DateTime).Equals(dse_Grid.Columns(col.ColumnName).DataType) Then
                                If IsDate(row(col)) Then
                                    nRow(col.ColumnName) = row(col)
                                Else
                                    ' Text that IsDate rejects must match one of these patterns in
                                    ' the current culture. An eight-digit value fits yyyyMMdd; an
                                    ' empty cell matches none of them, so ParseExact throws and
                                    ' the upload stops.
                                    Dim patterns As String() = {"yyyyMMdd", "M/d/yyyy", "MM/dd/yyyy", _
                                                                "dd/MM/yyyy HH:mm:ss", "MM-dd-yyyy"}

                                    Dim txt As String = CType(row(col), String)
                                    nRow(col.ColumnName) = DateTime.ParseExact(txt,
                                                                               patterns,
                                                                               System.Globalization.CultureInfo.CurrentCulture,
                                                                               System.Globalization.DateTimeStyles.None)
                                End If
                            Else
                                'This replicates the Grid filtering of rows with empty values
                                If Not row(col).ToString().Trim() = String.Empty Then
                                    nRow(col.ColumnName) = row(col)
                                End If
                            End If
                        Next
                        dse_Grid.Rows.Add(nRow)
                    Next

                    ' Set even when the grid was empty before the upload, so the next save always
                    ' empties the stored table first.
                    lImportadosDesdeExcel = True

                    ' Publicamos el DataSource del Grid
                    ConfigurationGridControl.RefreshDataSource()
                    ' Stays disabled until another export writes a new file.
                    UploadExcelBarButtonItem.Enabled = False
                    MessageBox.Show("Archivo de excel fué cargado correctamente." & vbCrLf & _
                                    "No olvide presionar el boton GRABAR para guardar los cambios subidos desde excel.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("UploadExcelBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub CuentaColumn_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AccountHelp(sender)
    End Sub
    Private Sub OperadorColumn_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OperatorHelp(sender)
    End Sub
    Private Sub DeptoColumn_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DeptHelp(sender)
    End Sub
    Private Sub AnexoColumn_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AnexoHelp(sender)
    End Sub

    ''' <summary>
    ''' Only digits and control keys get through, so the "|" separator of multi-segment accounts
    ''' cannot be typed; such values come from the lookups.
    ''' </summary>
    Private Sub ColumnNivel_KeyPress_(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Valida: (1) que permita usar teclas control como borrar.
        '	     (2) que sólo capture numeros.
        '
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives a row without RENGLON the next number after the largest one. With a maximum of 700 the
    ''' row gets 800, and with no numbered rows it gets 100. Setting the value raises this event
    ''' again, but RENGLON is then filled, so it stops there.
    ''' </summary>
    Private Sub ConfigurationGridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles ConfigurationGridView.CellValueChanged
        Dim pos As Integer = 0
        Dim o As Object = CType(ConfigurationGridControl.DataSource, DataView).Table.Compute("MAX(RENGLON)", "")
        If o IsNot Nothing AndAlso Not IsDBNull(o) AndAlso IsNumeric(o) Then
            pos = CInt(o)
        End If
        If ConfigurationGridView.GetFocusedRowCellDisplayText(RenglonGridColumn) = String.Empty Then
            ConfigurationGridView.SetFocusedRowCellValue(RenglonGridColumn, pos + 100)
        End If
    End Sub


    'Selecciona el renglon para que se puedan mandar las ordenes de insertar y borrar
    'renglones
    Private Sub ConfigurationGridView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConfigurationGridView.MouseUp
        ' Acts on right-click only. It selects the row under the pointer, keeps its data-source
        ' index for the menu actions, rebuilds the two menu items and shows the menu. It clears
        ' the selection right after showing, because Show does not wait for a choice.
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = ConfigurationGridView.CalcHitInfo(e.X, e.Y)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ConfigurationGridView.SelectRow(info.RowHandle)
            DataSourceRowHandle = ConfigurationGridView.GetDataSourceRowIndex(info.RowHandle)

            ContextMenuStrip1.Items.Clear()
            ContextMenuStrip1.Items.Add("&Eliminar Renglon", My.Resources.Symbol_Delete_12x12, New System.EventHandler(AddressOf BorraRenglon_))
            ContextMenuStrip1.Items.Add("&Inserta Renglon", Nothing, New System.EventHandler(AddressOf InsertaNuevo_))
            ContextMenuStrip1.Show(grpAreaTrabajo, grpAreaTrabajo.PointToClient(MousePosition))

            ConfigurationGridView.UnselectRow(info.RowHandle)

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then calls Delete on the row behind the stored index. An existing row
    ''' is marked Deleted for the adapter, while a row added since the last save is removed
    ''' outright. Indexes at or past the end of the view are ignored.
    ''' </summary>
    Private Sub BorraRenglon_(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If (DataSourceRowHandle < ConfigurationGridView.DataSource.Count) Then
                Try
                    Dim row As DataRow = ConfigurationGridView.DataSource.Item(DataSourceRowHandle).Row
                    If MessageBox.Show("¿Confirma que desea eliminar este renglón?", "Aviso", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        row.Delete()
                    End If

                Catch ex As Exception
                    MessageBox.Show("Error en la función BorraRenglon_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank row at the clicked position. Every row at or after the clicked RENGLON moves
    ''' up by 100, and the new row takes the freed number. With rows 100, 200 and 300 and a click on
    ''' 200, the old rows become 300 and 400 and the new row takes 200, showing above the clicked
    ''' row.
    ''' </summary>
    Private Sub InsertaNuevo_(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim row As DataRow
            If (DataSourceRowHandle < ConfigurationGridView.DataSource.Count) Then
                Try
                    Dim dr As DataRow = ConfigurationGridView.DataSource.Item(DataSourceRowHandle).Row
                    Dim renglon As Integer = dr("RENGLON")

                    Dim rows_aux As DataRow() = dtSource.Select("RENGLON >=" & renglon)
                    If rows_aux IsNot Nothing AndAlso rows_aux.Length > 0 Then
                        For idx As Integer = 0 To rows_aux.Length - 1
                            rows_aux(idx)("RENGLON") = rows_aux(idx)("RENGLON") + 100
                        Next
                    End If

                    ' The view sorts by RENGLON, so the table position passed to InsertAt does not
                    ' decide where the row is shown.
                    row = ConfigurationGridView.DataSource.Table.NewRow
                    row("ENCABEZADO") = ""
                    row("CNIVELD") = ""
                    row("OPER1") = ""
                    row("RENGLON") = renglon

                    ConfigurationGridView.DataSource.Table.Rows.InsertAt(row, DataSourceRowHandle)
                Catch ex As Exception
                    MessageBox.Show("Error en la función InsertaNuevo_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función InsertaNuevo_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same shift as InsertaNuevo_, but with a given number and given values. AccountHelp uses it
    ''' for the second and later checked accounts.
    ''' </summary>
    Private Sub InsertRecord(numeroDeRenglon As Integer, description As String, account As String, CuentaContable As String)
        Try
            Dim rows_aux As DataRow() = dtSource.Select("RENGLON >=" & numeroDeRenglon)
            If rows_aux IsNot Nothing AndAlso rows_aux.Length > 0 Then
                For idx As Integer = 0 To rows_aux.Length - 1
                    rows_aux(idx)("RENGLON") = rows_aux(idx)("RENGLON") + 100
                Next
            End If

            Dim row As DataRow = ConfigurationGridView.DataSource.Table.NewRow
            row("ENCABEZADO") = description
            row("CNIVELD") = account
            row("OPER1") = ""
            row("RENGLON") = numeroDeRenglon
            row("CUENTACONTABLE") = CuentaContable

            ConfigurationGridView.DataSource.Table.Rows.InsertAt(row, DataSourceRowHandle)

        Catch ex As Exception
            MessageBox.Show("Error en la función InsertRecord(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Builds Tablero from IdTablero_, makes sure the configuration table has a CUENTACONTABLE
    ''' column, then fills dtSource through a new adapter over that table. Does nothing when
    ''' bContinua is already False.
    ''' </summary>
    Private Sub CargaConfiguracion()
        Try
            If bContinua Then

                Me.Cursor = Cursors.WaitCursor
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Cargando la configuración actual del tablero...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Application.DoEvents()

                ' Obtiene Información Referente al Tablero
                Tablero = New CoreFoundation.eBook.CLS_TABLEROCONTROL(IdTablero_, True)

                Dim tabla As String = Tablero.ARCHIVOCONFIGURACION
                SetProgramMessage(String.Format("{0}", tabla))

                If tabla <> String.Empty Then


                    Dim Qry As String = ""
                    ' The column is added only when INFORMATION_SCHEMA shows no CUENTACONTABLE for
                    ' that table name, so repeated opens do not add it twice. It has to exist
                    ' before the fill because the account lookups write CUENTACONTABLE into the
                    ' grid rows.
                    Qry &= "If NOT EXISTS "
                    Qry &= "(SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = 'CUENTACONTABLE' AND TABLE_NAME = '" + tabla + "') "
                    Qry &= "BEGIN "
                    Qry &= "ALTER TABLE " & tabla & " ADD CUENTACONTABLE NVARCHAR(50) "
                    Qry &= "END"

                    SqlHelper.ExecuteNonQuery(Qry, [GLOBAL].CONFIG.SystemConnectionString)

                    ' A fresh adapter for each load. The save uses its commands, so its SELECT
                    ' decides which table the changes go to.
                    daConfig = New DataAccess.CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
                    daConfig.SetDataAdapter_("SELECT * FROM " & tabla)

                    dtSource = New DataTable("DataSource")
                    Try
                        daConfig.DataAdapter.Fill(dtSource)
                    Catch ex As Exception
                        MessageBox.Show("La tabla de configuración " & tabla & " no existe, favor de revisar la configuración del tablero.", _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        bContinua = False
                    End Try

                    ' New rows, whether from the grid, from inserts or from blank upload cells,
                    ' default to printing. When the table has PRINT_ROW, CargaOperadores also
                    ' leaves out the M, R, T and S operators.
                    If dtSource IsNot Nothing AndAlso dtSource.Columns.Contains("PRINT_ROW") Then
                        dtSource.Columns("PRINT_ROW").DefaultValue = True
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la funcion CargaConfiguracion(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bContinua = False
        Finally
            Me.Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to dtSource.DefaultView sorted by RENGLON. Export, upload, row inserts and
    ''' the RENGLON default all reach dtSource through this view.
    ''' </summary>
    Private Sub CargaColumnStyle()

        Try
            If bContinua Then
                ' Columns
                DeptoGridColumn.Visible = AdvancedMode

                ConfigurationGridControl.DataSource = dtSource.DefaultView
                dtSource.DefaultView.Sort = "RENGLON"

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la funcion CargaColumnStyle(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bContinua = False
        Finally
            Me.Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the level rows and stops with a warning when there are none or when the work-space
    ''' header table name is empty. Otherwise it reads that table's columns with a query that
    ''' returns no rows, then loads the departments.
    ''' </summary>
    Private Sub CargaTablasPrincipales()
        Try
            If bContinua Then
                Me.Cursor = Cursors.WaitCursor
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Cargando Tabla de Niveles...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Application.DoEvents()

                dtNiveles = Tablero.GetNiveles
                Dim CamposSelect As String = ""
                If dtNiveles Is Nothing OrElse dtNiveles.Rows.Count <= 0 Then
                    MessageBox.Show("No encuentro la asignación de columnas de nivel del tablero de control.", _
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    bContinua = False
                    Return
                End If

                Dim columna As String = dtNiveles.Rows(0).Item("COLUMNA").ToString.Trim
                For Each row As DataRow In dtNiveles.Rows
                    ' Primero cargamos las Columnas que son niveles.
                    If row("TIPO").ToString.Trim = "NIVEL" Then
                        If row("COL_DESCRI").ToString.Trim <> String.Empty Then
                            CamposSelect &= row("COLUMNA").ToString.Trim & "," & row("COL_DESCRI").ToString.Trim & ","
                        Else
                            CamposSelect &= row("COLUMNA").ToString.Trim & ","
                        End If
                    Else
                        CamposSelect &= row("COLUMNA").ToString.Trim & ","
                    End If
                Next

                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Cargando datos para el tablero...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Application.DoEvents()
                TablaDatos_ = Tablero.WorkSpace.Book.TAB_ENC
                CamposSelect = Mid(CamposSelect, 1, CamposSelect.Length - 1)

                If TablaDatos_ <> String.Empty Then
                    ' WHERE 1 = 2 matches nothing, so only the column schema is fetched.
                    Dim sql As String = "SELECT * FROM " & TablaDatos_ & " WHERE 1 = 2"
                    dtDatos = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.SystemConnectionString)
                Else
                    MessageBox.Show("No encuentro el nombre del area de trabajo del tablero.", _
                        "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    bContinua = False
                    Return
                End If
                CargaDeptos()

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaTablasPrincipales(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bContinua = False
        Finally
            Me.Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the filter label from the work space's report variables that carry a default value.
    ''' Unlike the other loaders, it runs whatever bContinua holds.
    ''' </summary>
    Private Sub CargaFiltrosWS()
        Try

            Dim idAreaTrabajo As Integer
            Dim dtFiltros As DataTable
            Dim SQL As String

            Me.Cursor = Cursors.WaitCursor
            If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
            SplashScreenManager1.SetWaitFormCaption("Cargado la configuración del área de trabajo...")
            SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
            Application.DoEvents()
            ' A work-space id of zero or less leaves the label empty.
            idAreaTrabajo = Tablero.getAreaTrabajo
            lblFiltros.Text = ""

            If idAreaTrabajo > 0 Then
                SQL = "SELECT VAR.* FROM dbCONF_REPORTES REP INNER JOIN dbCONF_VARIABLESX VAR ON REP.ID = VAR.ID_CONF WHERE REP.TABLERO = " & idAreaTrabajo
                dtFiltros = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(SQL, [GLOBAL].CONFIG.SystemConnectionString)

                For Each dr As DataRow In dtFiltros.Rows
                    If dr("DEFVALUE").ToString.Trim <> String.Empty Then
                        If dr("TIPO_DATO").ToString.Trim = "FECHA" AndAlso IsDate(dr("DEFVALUE").ToString.Trim) Then
                            ' The first entry starts with "WS: " and later ones with " - ", so two
                            ' filters read "WS: desc1 comp1 value1 - desc2 comp2 value2". FECHA
                            ' values that parse as dates are shown as dd/MM/yyyy.
                            lblFiltros.Text &= IIf(lblFiltros.Text = String.Empty, "WS: " & dr("DESCRIPCION").ToString.Trim & " " & dr("COMPARATIVO").ToString.Trim & " " & Format(CType(dr("DEFVALUE").ToString.Trim, Date), "dd/MM/yyyy"), " - " & dr("DESCRIPCION").ToString.Trim & " " & dr("COMPARATIVO").ToString.Trim & " " & Format(CType(dr("DEFVALUE").ToString.Trim, Date), "dd/MM/yyyy"))
                        Else
                            lblFiltros.Text &= IIf(lblFiltros.Text = String.Empty, "WS: " & dr("DESCRIPCION").ToString.Trim & " " & dr("COMPARATIVO").ToString.Trim & " " & dr("DEFVALUE").ToString.Trim, " - " & dr("DESCRIPCION").ToString.Trim & " " & dr("COMPARATIVO").ToString.Trim & " " & dr("DEFVALUE").ToString.Trim)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaFiltrosWS(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bContinua = False
        Finally
            Me.Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Returns a copy of the table's rows ordered by the NIVEL columns in ORDEN order. It returns
    ''' Nothing when the table is Nothing, when no NIVEL levels exist or when sorting fails.
    ''' </summary>
    Private Function SortearTabla(ByVal Tabla As DataTable) As DataTable
        Dim dr_aux() As DataRow
        Dim orderBy As String = ""
        Try
            If Tabla IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                If Not SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Sorteando la tabla...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Application.DoEvents()

                dr_aux = dtNiveles.Select("TIPO = 'NIVEL'", "ORDEN")

                If dr_aux.Length > 0 Then
                    For i As Integer = 0 To dr_aux.Length - 1
                        ' Levels with COLUMNA X and then Y in ORDEN give "X, Y, ", and the
                        ' trailing comma and space are then cut off.
                        orderBy &= Trim(CStr(dr_aux(i)("COLUMNA"))) & ", "
                    Next
                    orderBy = Mid(orderBy, 1, orderBy.Length - 2)

                    Dim Sorteada As New DataTable("Sorteada")
                    Sorteada = Tabla.Clone

                    Dim rows = Tabla.Select("", orderBy)
                    If rows.Length > 0 Then
                        For x As Integer = 0 To rows.Length - 1
                            ' ImportRow into the clone keeps each row's values and row state, in
                            ' sorted order.
                            Sorteada.ImportRow(rows(x))
                        Next
                    End If
                    Return Sorteada
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaComboCuentas(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            Me.Cursor = Cursors.Default
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            Application.DoEvents()
        End Try

    End Function

    ''' <summary>
    ''' F4 opens the catalog tree through AccountHelp, and F6 opens the flat master catalog through
    ''' AyudaCuentasNombreNumero.
    ''' </summary>
    Private Sub CuentaColumn_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                AccountHelp(sender)
            End If

            If e.KeyCode = System.Windows.Forms.Keys.F6 Then
                AyudaCuentasNombreNumero(sender)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CuentaColumn_Keydown(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    Private Sub AvisaAyudaColumn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            SetProgramMessage("<F4> Para obtener ayuda de este campo")
        Catch ex As Exception
            MessageBox.Show("Error en la función AvisaAyudaColumn_GotFocus(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Column_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("Error en la función Column_Leave(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' When a non-empty department value is not among the loaded departments, it warns but does not
    ''' clear the cell. The check is skipped when the board has no department column. String and
    ''' DateTime columns get a quoted filter such as COL = '10', other types a bare one such as COL
    ''' = 10.
    ''' </summary>
    Private Sub DeptoColumn_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            SetProgramMessage("")
            If sender.Text.Trim <> String.Empty AndAlso Not String.IsNullOrEmpty(ColDepto) Then

                Dim fil() As DataRow
                If TipoColDepto = "System.String" Or TipoColDepto = "System.DateTime" Then fil = dtDepartamento.Select(ColDepto & " = '" & sender.Text.trim & "'") _
                Else fil = dtDepartamento.Select(ColDepto & " = " & sender.Text.trim)
                If fil.Length = 0 Then
                    MessageBox.Show("No encuentro el departamento seleccionado.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función DeptoColumn_Leave(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub DeptoColumn_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Try
            If e.KeyCode = Keys.F4 Then
                DeptHelp(sender)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función DeptoColumn_Keydown(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub OperadorColumn_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Try
            If e.KeyCode = Keys.F4 Then
                OperatorHelp(sender)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función OperadorColumn_Keydown(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub AnexoColumn_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Try
            If e.KeyCode = Keys.F4 Then
                AnexoHelp(sender)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función AnexoColumn_Keydown(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the fixed operator list in display order. M, R, T and S are added only when dtSource
    ''' exists and lacks PRINT_ROW, giving eleven entries; otherwise the list holds seven: N, +, -,
    ''' *, /, D and =.
    ''' </summary>
    Private Sub CargaOperadores()
        Try
            If bContinua Then
                dtOperadores = New DataTable
                dtOperadores.Columns.Add("OPERADOR", GetType(System.String))
                dtOperadores.Columns.Add("DESCRIPCION", GetType(System.String))

                Dim drOperadores As DataRow
                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "N"
                drOperadores("DESCRIPCION") = "Despliega el contenido del encabezado."
                dtOperadores.Rows.Add(drOperadores)

                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "+"
                drOperadores("DESCRIPCION") = "Suma el valor de la cuenta al acumulador."
                dtOperadores.Rows.Add(drOperadores)

                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "-"
                drOperadores("DESCRIPCION") = "Resta el valor de la cuenta al acumulador."
                dtOperadores.Rows.Add(drOperadores)

                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "*"
                drOperadores("DESCRIPCION") = "Multiplica el valor de la cuenta al acumulador."
                dtOperadores.Rows.Add(drOperadores)

                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "/"
                drOperadores("DESCRIPCION") = "Divide el valor de la cuenta al acumulador."
                dtOperadores.Rows.Add(drOperadores)

                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "D"
                drOperadores("DESCRIPCION") = "Detalla las cuentas de último nivel de la cuenta seleccionada"
                dtOperadores.Rows.Add(drOperadores)

                If dtSource IsNot Nothing AndAlso Not dtSource.Columns.Contains("PRINT_ROW") Then
                    drOperadores = dtOperadores.NewRow()
                    drOperadores("OPERADOR") = "M"
                    drOperadores("DESCRIPCION") = "Imprime y suma el valor de la cuenta en uso."
                    dtOperadores.Rows.Add(drOperadores)

                    drOperadores = dtOperadores.NewRow()
                    drOperadores("OPERADOR") = "R"
                    drOperadores("DESCRIPCION") = "Imprime y resta el valor de la cuenta en uso."
                    dtOperadores.Rows.Add(drOperadores)
                End If

                drOperadores = dtOperadores.NewRow()
                drOperadores("OPERADOR") = "="
                drOperadores("DESCRIPCION") = "Suma cuenta, imprime e inicializa el acumulador."
                dtOperadores.Rows.Add(drOperadores)

                If dtSource IsNot Nothing AndAlso Not dtSource.Columns.Contains("PRINT_ROW") Then
                    drOperadores = dtOperadores.NewRow()
                    drOperadores("OPERADOR") = "T"
                    drOperadores("DESCRIPCION") = "Igual al operador '=' y realiza salto de renglón."
                    dtOperadores.Rows.Add(drOperadores)

                    drOperadores = dtOperadores.NewRow()
                    drOperadores("OPERADOR") = "S"
                    drOperadores("DESCRIPCION") = "Inicializa el acumulador en 0 y no imprime."
                    dtOperadores.Rows.Add(drOperadores)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaOperadores(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bContinua = False
        End Try


    End Sub

    ''' <summary>
    ''' Compares a name, trimmed and case-insensitively, against every level's COLUMNA. Returns True
    ''' on a match, and also True when the check throws.
    ''' </summary>
    Private Function esColumnaNivel(ByVal Column_Name As String) As Boolean
        Try
            esColumnaNivel = False
            For Each row As DataRow In dtNiveles.Rows
                If UCase(Column_Name.Trim) = UCase(Trim(CStr(row("COLUMNA")))) Then
                    esColumnaNivel = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error en la función esColumnaNivel(" & ex.TargetSite.Name & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            esColumnaNivel = True
        End Try

    End Function
    Private Sub IniciaThreadforTreeView()
        Try

            Dim workThread As New System.Threading.Thread(AddressOf Thread1Work)
            workThread.IsBackground = True
            workThread.Start()
        Catch ex As Exception
            MessageBox.Show("Error en la función IniciaThreadforTreeView(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Streams every row of the given table into dtDatos, with progress shown per row. The COUNT
    ''' query sets the progress maximum, so 2500 rows run from 0/2500 to 2500/2500. When dtDatos is
    ''' Nothing, its columns are built from the reader's schema on the first row; otherwise rows are
    ''' appended to the existing dtDatos.
    ''' </summary>
    Private Sub CargaDatosTablero(ByVal cadenaSelect As String, ByVal Tabla As String, ByVal Campo1 As String)
        'Procedimiento para cargar la información del info a la tabla sorteada
        'considerando que las cuentas estén sin puntos

        Dim Conn As System.Data.SqlClient.SqlConnection
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim rdr As System.Data.SqlClient.SqlDataReader
        Dim rw As DataRow
        Dim values() As Object

        Try

            Me.Cursor = Cursors.WaitCursor
            'Create the Connection and Command objects.
            Conn = New System.Data.SqlClient.SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
            cmd = New System.Data.SqlClient.SqlCommand("Select Count(" & Campo1 & ") from " & Tabla, Conn)
            Conn.Open()

            lblRegistros.Visible = True
            ProgressBar1.Visible = True
            ProgressBar1.Maximum = DirectCast(cmd.ExecuteScalar, Integer)
            ProgressBar1.Step = 1
            ProgressBar1.Minimum = 0
            lblRegistros.Text = ProgressBar1.Value & "/" & ProgressBar1.Maximum
            Application.DoEvents()

            cmd.CommandText = "SELECT " & cadenaSelect & " FROM " & Tabla
            cmd.CommandTimeout = 9999

            rdr = cmd.ExecuteReader()
            While rdr.Read()
                'Create the datatable once retrieved the columns from datareader
                If dtDatos Is Nothing Then
                    dtDatos = New DataTable("Tablero")

                    Dim myDataTable As DataTable = rdr.GetSchemaTable()
                    Dim row As DataRow
                    For Each row In myDataTable.Rows
                        dtDatos.Columns.Add(row("ColumnName").ToString, System.Type.GetType(row("DataType").ToString))
                    Next
                End If

                ProgressBar1.PerformStep()
                lblRegistros.Text = ProgressBar1.Value & "/" & ProgressBar1.Maximum
                Application.DoEvents()
                rw = dtDatos.NewRow
                ' GetValues copies as many values as fit the array, so the reader's columns map to
                ' the dtDatos columns by position.
                ReDim values(dtDatos.Columns.Count - 1)
                rdr.GetValues(values)
                rw.ItemArray = values
                dtDatos.Rows.Add(rw)
            End While
            rdr.Close()
            Conn.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaDatosTablero(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ProgressBar1.Visible = False
            lblRegistros.Visible = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Delegate Sub GeneraCatalogo()
    ''' <summary>
    ''' Replaces frmCatalogo with a new instance, which AccountHelp then reuses instead of creating
    ''' its own.
    ''' </summary>
    Private Sub Thread1Work()

        ' Create an instance of the delegate
        Dim delGC As New GeneraCatalogo(AddressOf DelegateWork)
        frmCatalogo = New xEBC330011
        frmCatalogo.Invoke(delGC)

        Console.WriteLine("Thread 1 Done")

    End Sub

    Private Sub DelegateWork()
        frmCatalogo.getNodosPadre()
        Console.WriteLine("Delegate Done")
    End Sub

    ''' <summary>
    ''' Discards every printable character, so only control keys such as Backspace get through.
    ''' </summary>
    Private Sub txtColumn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Valida: (1) que permita usar teclas control como borrar.
        '
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Finds the first TIPO DEPTO level, loads that column's distinct values from the work-space
    ''' header table with GROUP BY, and records the column's type from dtDatos. It runs inside
    ''' CargaTablasPrincipales, before Activated releases dtDatos. Without a DEPTO level, ColDepto
    ''' stays Nothing and dtDepartamento is an empty table.
    ''' </summary>
    Private Sub CargaDeptos()
        'Procedimiento para crear un datatable con la descripcion de los deptos
        'regados por el info

        Dim Sql As String

        Try
            dtDepartamento = New DataTable("DEPTOS")
            Dim dr() As DataRow = dtNiveles.Select("TIPO = 'DEPTO'")

            If dr.Length > 0 Then
                ColDepto = dr(0)("COLUMNA").ToString.Trim
                Sql = "SELECT " & ColDepto & " FROM " & TablaDatos_ & " GROUP BY " & ColDepto
                dtDepartamento = SqlHelper.ExecuteDatatable(Sql, [GLOBAL].CONFIG.SystemConnectionString)

                TipoColDepto = dtDatos.Columns(ColDepto).DataType.ToString.Trim
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CargaDeptos(" & ex.TargetSite.Name & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' A key found in letrasValidas is typed normally. Any other printable key, for example "x",
    ''' opens the operator list, and a chosen operator replaces the editor text and the focused
    ''' cell.
    ''' </summary>
    Public Sub Operadores_KeyPress_(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim letrasValidas As String = "DNMR+-*/T=Sdnmrt"

        If Not Char.IsControl(e.KeyChar) Then
            If InStr(letrasValidas, e.KeyChar) > 0 Then
            Else
                Try
                    Dim dr As DataRow = Funciones.ayudaF4x_( _
                            dtOperadores, "", "Ayuda de Operadores", _
                            "OPERADOR", "OPERADOR", "DESCRIPCION", _
                            "DESCRIPCION", "", "", "", "")

                    If Not dr Is Nothing Then
                        sender.text = dr("OPERADOR").ToString.Trim
                        ConfigurationGridView.SetFocusedRowCellValue(ConfigurationGridView.FocusedColumn, dr("OPERADOR").ToString.Trim)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en la función Operadores_KeyPress_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the catalog tree for the focused cell. The first checked account fills the focused
    ''' cell, with its number in CUENTACONTABLE. With rows 500, 600 and 700 and accounts A, B and C
    ''' checked on row 500, A fills row 500, B is inserted at 600 and C at 700, and the old rows
    ''' move to 800 and 900. With none checked, the form's Cuenta is written instead.
    ''' </summary>
    Private Sub AccountHelp(ByVal sender As Object)
        Dim nCounter As Integer
        Dim numeroCuentaContable As String = ""

        Try
            If frmCatalogo Is Nothing Then
                frmCatalogo = New xEBC330011
            End If
            ' Cuenta is seeded from the editor only while the reused form has none, so a later
            ' lookup starts from the previous account rather than the cell's text.
            If frmCatalogo.Cuenta = "" Then
                frmCatalogo.Cuenta = sender.Text.Trim
            End If

            ' Catalogo and Niveles are set once for each catalog form and kept across lookups.
            If frmCatalogo.Catalogo Is Nothing AndAlso dtDatosSorteados IsNot Nothing Then
                frmCatalogo.Catalogo = dtDatosSorteados.Copy
            End If
            If frmCatalogo.Niveles Is Nothing Then
                frmCatalogo.Niveles = dtNiveles.Copy
            End If

            frmCatalogo.TablaDatos = TablaDatos_
            frmCatalogo.ShowMiscelaneosGroup = False

            ' Dejamos al frmCatalogo, como si fuera la primera vez
            ' que es ejecutado.
            frmCatalogo.SelectDesAllTree(False)

            frmCatalogo.ShowDialog()
            If frmCatalogo.DialogResult = Windows.Forms.DialogResult.OK Then

                If frmCatalogo.checkedCounter > 0 Then
                    sender.text = frmCatalogo.SelectedAccounts(0)
                    numeroCuentaContable = ObtenNumeroCuentaContable(frmCatalogo.SelectedAccounts(0))
                    ConfigurationGridView.SetFocusedRowCellValue(ConfigurationGridView.FocusedColumn, frmCatalogo.SelectedAccounts(0))
                    ' EndEdit commits the pending edit on the row view, so the value written above
                    ' reaches the DataRow before CUENTACONTABLE is set and RENGLON is read.
                    dtSource.DefaultView.Item(ConfigurationGridView.GetFocusedDataSourceRowIndex).EndEdit()
                    ConfigurationGridView.SetFocusedRowCellValue("CUENTACONTABLE", numeroCuentaContable)

                    Dim rowFocused As DataRow
                    Dim renglonIns As Integer = 0
                    rowFocused = ConfigurationGridView.GetFocusedDataRow

                    renglonIns = rowFocused("RENGLON")
                    renglonIns = renglonIns + 100

                    ' Indexes 1 to checkedCounter - 1 cover the accounts after the first, and each
                    ' gets its own number from ObtenNumeroCuentaContable.
                    For nCounter = 1 To frmCatalogo.checkedCounter - 1
                        numeroCuentaContable = ObtenNumeroCuentaContable(frmCatalogo.SelectedAccounts(nCounter))
                        InsertRecord(renglonIns, frmCatalogo.SelectedDescriptions(nCounter), frmCatalogo.SelectedAccounts(nCounter), numeroCuentaContable)
                        renglonIns = renglonIns + 100
                    Next
                Else
                    If frmCatalogo.Cuenta <> String.Empty Then
                        sender.Text = frmCatalogo.Cuenta
                        ConfigurationGridView.SetFocusedRowCellValue(ConfigurationGridView.FocusedColumn, frmCatalogo.Cuenta)

                        ' The description is copied only into an empty header, and only when the
                        ' edited column is the level column.
                        If frmCatalogo.DescCuenta <> String.Empty AndAlso ConfigurationGridView.FocusedColumn Is LevelGridColumn _
                            AndAlso ConfigurationGridView.GetFocusedRowCellDisplayText(HeaderGridColumn) = String.Empty Then

                            ConfigurationGridView.SetFocusedRowCellValue(HeaderGridColumn, frmCatalogo.DescCuenta)
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función AccountHelp(" & ex.TargetSite.Name.Trim & "): " & ex.Message & vbCrLf & ex.StackTrace, _
              "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the operator list starting from the editor's text and always writes the choice into
    ''' the Oper1 column, whichever column is focused.
    ''' </summary>
    Private Sub OperatorHelp(ByVal sender As Object)
        Try
            Dim dr As DataRow = Funciones.ayudaF4x_(dtOperadores, sender.Text, "Ayuda de Operadores", "OPERADOR", "OPERADOR", "DESCRIPCION", "DESCRIPCION", "", "", "", "")
            If Not dr Is Nothing Then
                sender.text = dr("OPERADOR").ToString.Trim
                ConfigurationGridView.SetFocusedRowCellValue(Oper1GridColumn, dr("OPERADOR").ToString.Trim)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función OperatorHelp(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the department list starting from the editor's text and writes the chosen value into
    ''' the department column. Without a department column, or without loaded values, it only shows
    ''' a notice.
    ''' </summary>
    Private Sub DeptHelp(ByVal sender As Object)
        Try
            If ColDepto Is Nothing Then
                MessageBox.Show("Tablero no tiene configurada la columna DEPTO.", _
                    "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If dtDepartamento.Rows.Count > 0 AndAlso ColDepto <> String.Empty Then
                Dim dr As DataRow = Funciones.ayudaF4x_(dtDepartamento, sender.text, _
                        "Ayuda de Departamento", ColDepto, _
                        "Departamento", "", "", "", "", "", "")
                If Not dr Is Nothing Then
                    sender.text = dr(ColDepto.Trim)
                    ConfigurationGridView.SetFocusedRowCellValue(DeptoGridColumn, dr(ColDepto.Trim).ToString)
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.", _
                    "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función DeptHelp(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    ''' <summary>
    ''' Lists the boards from Tablero.GetAyudaTableros by NOMBRE20 and writes the chosen name into
    ''' the focused cell. When there are no boards it warns instead.
    ''' </summary>
    Private Sub AnexoHelp(ByVal sender As Object)
        ' Procedimiento para desplegar la Ayuda del Anexo.
        Try
            Dim dr As DataRow
            Dim dt As New DataTable("Tableros")
            dt = Tablero.GetAyudaTableros

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                dr = Funciones.ayudaF4x_(dt, sender.Text.Trim, "Ayuda de Tableros", "NOMBRE20", "Tablero", "", "", "", "", "", "")
                If Not dr Is Nothing Then
                    sender.text = dr("NOMBRE20").ToString.Trim
                    ConfigurationGridView.SetFocusedRowCellValue(ConfigurationGridView.FocusedColumn, dr("NOMBRE20").ToString.Trim)
                End If
            Else
                MessageBox.Show("No existe información para ser desplegada.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función AnexoHelp(" & ex.TargetSite.Name.Trim & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Lists the boards that use the same configuration table, but only when more than one does. A
    ''' single board gives no message, while two boards give both names, one per line.
    ''' </summary>
    Private Sub AffectedDashBoards()
        Try
            Dim dtConfig As DataTable
            Dim mensaje As String = ""
            dtConfig = CoreFoundation.eBook.CLS_TABLEROCONTROL.FindbyConfigFile(Tablero.ARCHIVOCONFIGURACION)
            If dtConfig IsNot Nothing AndAlso dtConfig.Rows.Count > 1 Then
                Dim dr As DataRow
                For Each dr In dtConfig.Rows
                    mensaje = mensaje & IIf(mensaje.Trim() <> String.Empty, vbCrLf & dr("nombre20").ToString().Trim(), dr("nombre20").ToString().Trim())
                Next
            End If
            If mensaje.Trim <> String.Empty Then
                MessageBox.Show("Los siguientes tableros se verán afectados por esta configuración:" & vbCrLf & mensaje, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función AffectedDashBoards(" & ex.TargetSite.Name & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, it saves with lSalir cleared so the form is not disposed. It then
    ''' restores lSalir and opens xEBC340010 modally for the same board and mode.
    ''' </summary>
    Private Sub EditarCamposCrystalBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditarCamposCrystalBarButtonItem.ItemClick
        Try
            If MessageBox.Show("Se grabará la configuración del tablero antes de Editarlo para Crystal." & vbCrLf & "¿Desea continuar?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                lSalir = False
                SaveBarButtonItem_ItemClick(sender, e)
                lSalir = True
                Dim _xEBC320010 As New xEBC340010
                _xEBC320010.IdTablero = IdTablero_
                _xEBC320010.AdvancedMode = m_AdvancedMode
                _xEBC320010.WindowState = FormWindowState.Normal
                _xEBC320010.ShowDialog()
            End If
        Catch ex As Exception
            MessageBox.Show("EditarCamposCrystalBarButtonItem_ItemClick: " & ex.TargetSite.Name & "): " & ex.Message, _
                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' F6 lookup over the master catalog. The chosen row's segments CTA1 to CTA8, up to its NIVEL,
    ''' are joined with "|" and written into the focused cell, and its CUENTA goes into
    ''' CUENTACONTABLE.
    ''' </summary>
    Private Sub AyudaCuentasNombreNumero(ByVal sender As Object)

        Dim dr As DataRow
        Dim counter As Integer = 0
        Dim cadena As String = ""
        Dim EsPrimerItem As Boolean = True

        Try
            dr = Funciones.ayudaF4x__CxC( _
           dtAyudaWorkSpaceF6, "", "Ayuda de Cuentas Contables", False, _
           "CUENTA", "Cuenta", _
           "DESCRIPCION", "Descripcion", _
           "TIPO", "Tipo", _
           "NIVEL", "Nivel", _
           "", "", "", "")

            If Not dr Is Nothing Then

                Dim cuenta As String = dr("CTA1").ToString.Trim & "|" & dr("CTA2").ToString.Trim & "|" & dr("CTA3").ToString.Trim & "|" & dr("CTA4").ToString.Trim & "|" & dr("CTA5").ToString.Trim & "|" & dr("CTA6").ToString.Trim & "|" & dr("CTA7").ToString.Trim & "|" & dr("CTA8").ToString.Trim
                Dim nivel As String = dr("Nivel").ToString.Trim


                Dim cta As String() = cuenta.Split(CChar("|"))

                ' NIVEL 3 with segments 1, 02 and 003 gives "1|02|003", and NIVEL 0 gives an empty
                ' string. A NIVEL above 8 runs past the eight segments and throws into the Catch.
                ' CDbl lets a value such as "3.0" work.
                For counter = 0 To CInt(CDbl(nivel) - 1)

                    If Not EsPrimerItem Then
                        cadena &= "|"
                    End If
                    cadena &= cta(counter).ToString.Trim
                    EsPrimerItem = False
                Next

                sender.text = cadena
                ConfigurationGridView.SetFocusedRowCellValue(ConfigurationGridView.FocusedColumn, cadena.ToString.Trim)
                ConfigurationGridView.SetFocusedRowCellValue("CUENTACONTABLE", dr("CUENTA").ToString.Trim)
            End If

        Catch ex As Exception
            MessageBox.Show("AyudaCuentasNombreNumero: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub

    ''' <summary>
    ''' Reverses the F6 format. It splits a "|" account into up to eight segments and returns the
    ''' CUENTA of the first catalog row whose CTA1 to CTA8 match, with missing segments counted as
    ''' empty strings. For example, "1|02" matches rows with CTA1 "1", CTA2 "02" and CTA3 to CTA8
    ''' empty. Returns an empty string when there is no master catalog or no match, and Nothing
    ''' after an exception.
    ''' </summary>
    Private Function ObtenNumeroCuentaContable(ByVal cadenaCuentaContable As String) As String
        Dim numeroCuentaContable As String = ""

        Try
            If bookInfo_CatalogoMaestro IsNot Nothing Then

                Dim Cta1 As String = ""
                Dim Cta2 As String = ""
                Dim Cta3 As String = ""
                Dim Cta4 As String = ""
                Dim Cta5 As String = ""
                Dim Cta6 As String = ""
                Dim Cta7 As String = ""
                Dim Cta8 As String = ""

                Dim vectorCuenta As String() = cadenaCuentaContable.Split(CChar("|"))
                If vectorCuenta.Length >= 1 Then Cta1 = vectorCuenta(0).ToString.Trim
                If vectorCuenta.Length >= 2 Then Cta2 = vectorCuenta(1).ToString.Trim
                If vectorCuenta.Length >= 3 Then Cta3 = vectorCuenta(2).ToString.Trim
                If vectorCuenta.Length >= 4 Then Cta4 = vectorCuenta(3).ToString.Trim
                If vectorCuenta.Length >= 5 Then Cta5 = vectorCuenta(4).ToString.Trim
                If vectorCuenta.Length >= 6 Then Cta6 = vectorCuenta(5).ToString.Trim
                If vectorCuenta.Length >= 7 Then Cta7 = vectorCuenta(6).ToString.Trim
                If vectorCuenta.Length >= 8 Then Cta8 = vectorCuenta(7).ToString.Trim

                ' A segment containing a single quote makes the filter expression invalid; the
                ' exception is shown and the function returns Nothing.
                Dim rows() As DataRow = dtAyudaWorkSpaceF6.Select("CTA1='" + Cta1 + "' AND CTA2='" + Cta2 + "' AND CTA3='" + Cta3 + "' AND CTA4='" + Cta4 + "' AND CTA5='" + Cta5 + "' AND CTA6='" + Cta6 + "' AND CTA7='" + Cta7 + "' AND CTA8='" + Cta8 + "'")

                If rows IsNot Nothing AndAlso rows.Length > 0 Then
                    numeroCuentaContable = rows(0)("CUENTA").ToString.Trim
                End If

            End If

            Return numeroCuentaContable

        Catch ex As Exception
            MessageBox.Show("ObtenNumeroCuentaContable: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return Nothing
    End Function

End Class

End Namespace
