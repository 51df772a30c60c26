' Builds the dialog used to create a book or edit an existing one, and loads the template list
' into cboPlantilla. When the form gets a nonzero book id, Load fetches the book through CLS_Book
' and fills the controls. Report and task-list boxes keep the chosen id in Tag and a display name
' in Text. F4 or double-click opens pickers, and Validating handlers check what the user typed. On
' save, ValidateFields runs, the controls are copied into objBook, and the book is either inserted
' or updated. An insert checks the name is unique, saves, creates the book's tables and saves
' global variables; an update saves and stores variables only when the variables dialog returned
' OK. Each heavier handler clears bEnableEvents while it runs and restores it in Finally, so
' events raised by its own work are ignored.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook
Public Class EC200020
#Region "VARIABLES"
    ''' <summary>
    ''' Book being edited. For an existing book Load fills it; for a new book it stays Nothing until
    ''' save creates it. The download button needs its Id to be greater than zero.
    ''' </summary>
    Private objBook As CLS_BookInfo
    ''' <summary>
    ''' Last global-variables dialog opened by btnGlobalVars_Click. Save reads its DialogResult, and
    ''' loadGlobalVariables reads its selected fields, after the dialog has closed.
    ''' </summary>
    Private frmVar As EC510010
    ''' <summary>
    ''' Two-column table (Id, Template) built by loadTemplatesTable and bound to cboPlantilla.
    ''' </summary>
    Dim dtTemplates As DataTable

#End Region
#Region "CONSTRUCTOR"
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' A nonzero id switches Load into edit mode. Zero behaves the same as the parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal Id_Book As Integer)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        m_id_book = Id_Book
    End Sub
#End Region
#Region "PROPIEDADES"
    ''' <summary>
    ''' Zero means a new book. After a successful insert, save replaces it with the id returned by
    ''' CLS_Book.Save, so later steps use the new id.
    ''' </summary>
    Private m_id_book As Integer

    Private m_desc_book As String = ""
    ''' <summary>
    ''' Becomes the form caption during Load.
    ''' </summary>
    Public WriteOnly Property Book_Description As String
        Set(value As String)
            Me.m_desc_book = value
        End Set
    End Property
    Private m_template_id As Integer
    ''' <summary>
    ''' Preselects a template for a new book. Only values above zero are applied, and an existing
    ''' book's stored template overrides it.
    ''' </summary>
    Public WriteOnly Property TemplateId As Integer
        Set(value As Integer)
            Me.m_template_id = value
        End Set
    End Property
#End Region


#Region "FORM LOAD"
    Private Sub EC200020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart gates the body so the setup runs at most once, however many times Load fires.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Me.FormNameBarStaticItem.Caption = Name
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor paint before the template query runs.
                    Application.DoEvents()
                    'Cargar Templates
                    loadTemplatesTable()
                    If Not IsNothing(dtTemplates) Then
                        If dtTemplates.Rows.Count > 0 Then
                            ' A bound DataTable is shown through its DefaultView, so sorting the
                            ' view on the description column lists the templates alphabetically.
                            dtTemplates.DefaultView.Sort = dtTemplates.Columns(1).ColumnName
                            Me.cboPlantilla.DataSource = dtTemplates
                            Me.cboPlantilla.ValueMember = dtTemplates.Columns(0).ColumnName
                            Me.cboPlantilla.DisplayMember = dtTemplates.Columns(1).ColumnName
                            ' Zero or negative ids leave the combo on whatever the binding
                            ' selected first.
                            If m_template_id > 0 Then
                                Me.cboPlantilla.SelectedValue = m_template_id
                            End If
                            Me.Text = m_desc_book
                            'Si es un libro already existing load the controls 
                            If m_id_book = 0 Then
                                Me.btnDownload.Enabled = False
                                Me.lblFileLabel.Visible = False
                                Me.lblFile.Visible = False
                                Me.btnDownload.Visible = False
                            Else

                                Dim rep As New CLS_ReportBAL
                                Dim bo As New CLS_Book
                                objBook = bo.GetBook(m_id_book)
                                With objBook
                                    txtNomBloq.Text = .Name
                                    txtDescription.Text = .Description
                                    cboPlantilla.SelectedValue = .TemplateId
                                    txtFolioIni.Text = .InitialFolio
                                    ' Tag keeps the raw report id that save writes back. Text gets
                                    ' the report name only when the value is numeric and above
                                    ' zero; for example "7" shows the name returned for report 7.
                                    txtReportexDoc.Tag = .Report1
                                    If Not IsNothing(.Report1) AndAlso IsNumeric(.Report1) AndAlso CInt(.Report1) > 0 Then txtReportexDoc.Text = rep.GetReportName(.Report1)
                                    ' Text first receives the raw value, so a non-numeric Report2
                                    ' is still displayed as stored. A positive number is then
                                    ' replaced by its name.
                                    txtReportexBloq.Text = .Report2
                                    If Not IsNothing(.Report2) AndAlso IsNumeric(.Report2) AndAlso CInt(.Report2) > 0 Then txtReportexBloq.Text = rep.GetReportName(.Report2)
                                    txtProcOpc.Text = .OptionalProcess
                                    txtParamOpc.Text = .OptionalParameters
                                    txtProcOblig.Text = .MandatoryProcess
                                    txtParamOblig.Text = .MandatoryParameters
                                    ' Same Tag/Text split as the reports. Task-list ids of zero or
                                    ' less leave Text empty.
                                    txtTaskList1.Tag = .TaskList1
                                    Dim tl As New CoreFoundation.Welravia.BusinessLayer.CLS_TaskList
                                    If .TaskList1 > 0 Then txtTaskList1.Text = tl.GetTaskListName(.TaskList1)
                                    txtTaskList2.Tag = .TaskList2
                                    If .TaskList2 > 0 Then txtTaskList2.Text = tl.GetTaskListName(.TaskList2)
                                    ' A non-blank related file name enables the download button;
                                    ' otherwise the label shows N/A and the button stays disabled.
                                    Dim sRelfile As String = bo.GetRelatedFileName(objBook.Id)
                                    If Not sRelfile Is Nothing AndAlso sRelfile.Trim <> String.Empty Then
                                        Me.lblFile.Text = sRelfile
                                        Me.btnDownload.Enabled = True
                                    Else
                                        Me.lblFile.Text = "N/A"
                                    End If

                                End With
                                ' For an existing book, the name, template and initial folio
                                ' cannot be edited. Save still copies them back unchanged from
                                ' these controls.
                                Me.txtNomBloq.Properties.ReadOnly = True
                                Me.cboPlantilla.Enabled = False
                                Me.txtFolioIni.Properties.ReadOnly = True
                            End If

                        Else
                            ' With zero templates a book cannot be created, so the form is
                            ' disposed right after the notice.
                            MessageBox.Show("No es posible crear un book debido a que no se ha creado ninguna plantilla.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.Dispose()
                        End If

                    Else
                        ' Reached only when dtTemplates is Nothing. loadTemplatesTable assigns it
                        ' before anything that can fail, so a failed query usually ends in the
                        ' zero-row branch above instead.
                        MessageBox.Show("Ocurrió un problema por lo cual no pudo obtenerse la tabla de plantillas disponibles.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Dispose()
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en la función EC200020_Activated(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
#End Region
#Region "BAR ITEM BUTTON"
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
    End Sub
#End Region
#Region "TEXT REPORT"
    Private Sub Reportes_GotFocus(sender As Object, e As EventArgs) Handles txtReportexDoc.Enter, txtReportexBloq.Enter
        Call SetProgramMessage("<F4> Para ayuda de Reportes")
    End Sub

    Private Sub Reportes_Leave(sender As Object, e As EventArgs) Handles txtReportexDoc.Leave, txtReportexBloq.Leave
        Call SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Only F4 does anything here. CLS_BasicHelps.ReportHelp receives the textbox itself, so it can
    ''' fill whichever of the two report boxes raised the event.
    ''' </summary>
    Private Sub Reports_KeyDown(sender As Object, e As KeyEventArgs) Handles txtReportexDoc.KeyDown, txtReportexBloq.KeyDown
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.F4 Then
                    Call CLS_BasicHelps.ReportHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función Reports_KeyDown(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub Reports_DoubleClick(sender As Object, e As EventArgs) Handles txtReportexDoc.DoubleClick, txtReportexBloq.DoubleClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Call CLS_BasicHelps.ReportHelp(sender)
            Catch ex As Exception
                MessageBox.Show("Error en la función Reports_DoubleClick(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Non-blank text is looked up by its trimmed value through GetReport. If no report comes back,
    ''' e.Cancel keeps focus in the box until it is corrected or emptied.
    ''' </summary>
    Private Sub Reports_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtReportexDoc.Validating, txtReportexBloq.Validating
        If sender.text.trim <> String.Empty Then
            Dim rep As New CLS_ReportBAL
            Dim reporte As CLS_ReportInfo = rep.GetReport(sender.Text.Trim())
            If reporte Is Nothing Then
                MessageBox.Show("El reporte seleccionado no existe, favor de presionar <F4> para seleccionar un reporte.")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Emptying the box clears Tag. Save then sees Nothing and skips assigning that report.
    ''' </summary>
    Private Sub Reports_Validated(sender As Object, e As EventArgs) Handles txtReportexDoc.Validated, txtReportexBloq.Validated
        If sender.text.trim = String.Empty Then
            sender.tag = Nothing
        End If
    End Sub
#End Region
#Region "TEXT PROCESS"
    ''' <summary>
    ''' Opens the executable picker for whichever process box was double-clicked, guarded like the
    ''' other heavy handlers.
    ''' </summary>
    Private Sub txtProcess_DoubleClick(sender As Object, e As EventArgs) Handles txtProcOpc.DoubleClick, txtProcOblig.DoubleClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Call getProcess(sender)
            Catch ex As Exception
                MessageBox.Show("Error en la función btnVer_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtProcess_Enter(sender As Object, e As EventArgs) Handles txtProcOpc.Enter, txtProcOblig.Enter
        Call SetProgramMessage("<F4> Para seleccionar un ejecutable.")
        ' Sender is late-bound, so SelectAll is resolved at run time on the textbox that got
        ' focus.
        sender.SelectAll()
    End Sub

    Private Sub txtProcess_KeyDown(sender As Object, e As KeyEventArgs) Handles txtProcOpc.KeyDown, txtProcOblig.KeyDown
        If e.KeyCode = Keys.F4 Then
            Call getProcess(sender)
        End If
    End Sub

    Private Sub txtProcess_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtProcOpc.Validating, txtProcOblig.Validating
        ' Empty text passes. Non-empty text must name an existing file, or focus stays in the box.
        e.Cancel = Not ValidateFileExists(sender)
    End Sub

    Private Sub txtProcOblig_Leave(sender As Object, e As EventArgs) Handles txtProcOblig.Leave
        Call SetProgramMessage("")
    End Sub
#End Region
#Region "TEXT PARAMETERS"
    Private Sub txtParameters_DoubleClick(sender As Object, e As EventArgs) Handles txtParamOpc.DoubleClick, txtParamOblig.DoubleClick
        ' No bEnableEvents guard or Try here; exceptions from the parameters form are not caught
        ' in this method.
        Call getParametersHelp(sender)
    End Sub

    Private Sub txtParameters_Enter(sender As Object, e As EventArgs) Handles txtParamOpc.Enter, txtParamOblig.Enter
        Call SetProgramMessage("<F4> Para ayuda de parámetros.")
        sender.SelectAll()
    End Sub

    Private Sub txtParameters_KeyDown(sender As Object, e As KeyEventArgs) Handles txtParamOpc.KeyDown, txtParamOblig.KeyDown
        If e.KeyCode = Keys.F4 Then
            Call getParametersHelp(sender)
        End If
    End Sub

    Private Sub txtParameters_Leave(sender As Object, e As EventArgs) Handles txtParamOpc.Leave, txtParamOblig.Leave
        Call SetProgramMessage("")
    End Sub
#End Region
#Region "TEXT TASK LISTS"
    Private Sub TaskList_DoubleClick(sender As Object, e As EventArgs) Handles txtTaskList1.DoubleClick, txtTaskList2.DoubleClick
        Call getTaskListHelp(sender)
    End Sub

    Private Sub TaskList_Enter(sender As Object, e As EventArgs) Handles txtTaskList1.Enter, txtTaskList2.Enter
        Call SetProgramMessage("<F4> Para ayuda de listas.")
        sender.SelectAll()
    End Sub

    Private Sub TaskList_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTaskList1.KeyDown, txtTaskList2.KeyDown
        If e.KeyCode = Keys.F4 Then
            Call getTaskListHelp(sender)
        End If
    End Sub

    ''' <summary>
    ''' Leave handler for txtTaskList1 only. A blank box drops its Tag so save skips TaskList1.
    ''' </summary>
    Private Sub txtTaskList1_Leave(sender As Object, e As EventArgs) Handles txtTaskList1.Leave
        Call SetProgramMessage("")
        If sender.text.trim = "" Then
            sender.tag = Nothing
        End If
    End Sub
#End Region
#Region "DOWNLOAD FILES"
    ''' <summary>
    ''' Checks again that a related file name exists, then loads the file record by book id. The
    ''' save dialog is prefilled with the stored name and extension, and the bytes are written only
    ''' if the user does not cancel.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim sfd As New SaveFileDialog
        Dim rf As CLS_RELATED_FILE
        Try

            If Not IsNothing(objBook) AndAlso objBook.Id > 0 Then
                Dim bo As New CLS_Book
                Dim sfilename As String = bo.GetRelatedFileName(objBook.Id)
                If Not String.IsNullOrEmpty(sfilename) Then
                    rf = New CLS_RELATED_FILE(objBook.Id)
                    ' Even when GetRelatedFileName returned a name, the loaded record's own
                    ' fileName must be non-blank before the dialog opens.
                    If Not rf.fileName.Trim = String.Empty Then
                        With sfd
                            .AddExtension = True
                            .Title = "Guardar como"
                            .FileName = rf.fileName
                            .DefaultExt = rf.extension
                            .Filter = "(*.*)|*.*"
                        End With
                        ' Any result other than Cancel proceeds to write the file.
                        If sfd.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                            Dim sNameFile As String = sfd.FileName
                            Try
                                Dim bytesFile() As Byte = rf.fileData
                                ' A record without data writes nothing and shows no message.
                                If Not bytesFile Is Nothing Then
                                    Dim iLengthFile As Long = bytesFile.Length
                                    ' FileMode.Create overwrites a file that already exists at the
                                    ' chosen path; Using closes the stream even if Write throws.
                                    Using streamFile As New System.IO.FileStream(sNameFile, IO.FileMode.Create, IO.FileAccess.Write)
                                        streamFile.Write(bytesFile, 0, iLengthFile)
                                    End Using
                                    MsgBox("Archivo descargado correctamente")
                                End If
                            Catch ex As Exception
                                ' Write errors are reported here with just the message; the outer
                                ' Catch covers failures while loading the record.
                                MessageBox.Show(ex.Message)
                            End Try

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función btnDownload_Click(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
#End Region
#Region "BUTTON GLOBAL VARIABLES"
    ''' <summary>
    ''' Opens the variables dialog modally with the current book id, name and template. It is
    ''' disposed afterwards but kept in frmVar for save to read.
    ''' </summary>
    Private Sub btnGlobalVars_Click(sender As Object, e As EventArgs) Handles btnGlobalVars.Click
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                frmVar = New EC510010()
                frmVar.BookId = m_id_book
                frmVar.BookName = txtNomBloq.Text
                ' SelectedValue is Nothing when no template is selected, and then TemplateId is
                ' not set on the dialog.
                If Not IsNothing(cboPlantilla.SelectedValue) Then
                    frmVar.TemplateId = cboPlantilla.SelectedValue
                End If
                frmVar.ShowDialog()
                frmVar.Dispose()
            Catch ex As Exception
                MessageBox.Show("Error en la función btnGlobalVars_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region
#Region "SUB-FUNCTIONS"
    ''' <summary>
    ''' Rebuilds dtTemplates from scratch each call. The table is created before the query, so a
    ''' failure leaves an empty but non-null table, and Load then shows the no-templates message.
    ''' </summary>
    Private Sub loadTemplatesTable()
        Try

            dtTemplates = New DataTable
            dtTemplates.Columns.Add("Id", GetType(Int32))
            dtTemplates.Columns.Add("Template", GetType(String))
            ' The search is given a new, unset CLS_Template instance.
            Dim arrTemps As CLS_Template() = CLS_Template.SimpleHelp_FindBy(New CLS_Template)
            If Not arrTemps Is Nothing AndAlso arrTemps.Length > 0 Then
                For Each temp As CLS_Template In arrTemps
                    ' Null entries in the returned array are skipped rather than added as blank
                    ' rows.
                    If Not temp Is Nothing Then
                        Dim drow As DataRow = dtTemplates.NewRow()
                        ' The column was added as "Id". DataRow lookup by name falls back to a
                        ' case-insensitive match, so "id" resolves to the same column.
                        drow.Item("id") = temp.Id
                        drow.Item("Template") = temp.Description
                        dtTemplates.Rows.Add(drow)
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función EC200020.loadTemplatesTable(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an .exe or .bat file for the process box passed in. Cancel leaves the
    ''' current text unchanged.
    ''' </summary>
    Private Sub getProcess(ByVal sender As Object)
        Try
            Dim ofdFiles As New OpenFileDialog
            ofdFiles.Multiselect = False
            ofdFiles.Title = "Seleccione archivo"
            ofdFiles.Filter = "Archivos Ejecutables (*.exe)|*.exe|Archivos bat (*.bat)|*.bat"
            ofdFiles.RestoreDirectory = True

            If ofdFiles.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            'Se valida que el campo no rebase el tamaño máximo de la base de datos.
            If Not ofdFiles.FileName.Length > 1000 Then
                sender.Text = ofdFiles.FileName
            Else
                MessageBox.Show("Se excedió el número máximo de caracteres perimitidos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función EC200020.getProcess(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function ValidateFileExists(ByVal sender As Object) As Boolean
        Try
            ' Blank text counts as valid, so the optional process fields can stay empty.
            If sender.text.trim <> "" Then
                ' FileInfo.Exists is False both for a missing file and for a path that names a
                ' directory.
                Dim f As New IO.FileInfo(sender.text.trim())
                If Not f.Exists Then
                    MessageBox.Show("El archivo especificado no se encuentra", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Error en la función ValidaArchivoExista: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub getParametersHelp(ByVal sender As Object)
        ' Current trimmed text goes to EC240020, and whatever its Parametros returns after closing
        ' replaces the box's text. Using disposes the form afterwards.
        Using frmPar As New EC240020(sender.Text.Trim)
            frmPar.ShowDialog()
            sender.Text = frmPar.Parametros
        End Using
    End Sub

    Private Sub getTaskListHelp(ByVal sender As Object)
        Try
            ' The task-list picker receives the textbox that raised the event.
            Call CLS_BasicHelps.TaskListHelp(sender)
        Catch ex As Exception
            MessageBox.Show("Error en la función EC200020.getTaskListHelp(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in this order: name, template, initial folio. The first failure shows a notice,
    ''' moves focus to that control and returns False.
    ''' </summary>
    Private Function ValidateFields() As Boolean
        Try
            If txtNomBloq.Text.Trim = String.Empty Then
                MessageBox.Show("Debe indicar el nombre del book.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtNomBloq.Focus()
                Return False
            End If
            ' The template must be numeric and above zero, so a missing or zero selection fails.
            If cboPlantilla.SelectedValue Is Nothing OrElse Not IsNumeric(cboPlantilla.SelectedValue) OrElse CInt(cboPlantilla.SelectedValue) <= 0 Then
                MessageBox.Show("Debe seleccionar una plantilla para este book.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboPlantilla.Focus()
                Return False
            End If
            ' The folio must be numeric and still positive after CInt. For example "0" fails,
            ' "0.4" rounds to 0 and fails, and "15" passes.
            If txtFolioIni.Text.Trim = String.Empty OrElse Not IsNumeric(txtFolioIni.Text.Trim) OrElse CInt(txtFolioIni.Text.Trim) <= 0 Then
                MessageBox.Show("Debe indicar el folio inicial del book.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtFolioIni.Focus()
                Return False

            End If


            Return True
        Catch ex As Exception
            MessageBox.Show("Error en la función EC200020.ValidateFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
#Region "SAVE DOCUMENT"

    ''' <summary>
    ''' Turns the rows selected in the variables dialog into CLS_BOOK_GLOVALVARIABLES objects,
    ''' ordered by their "order" column. Each carries m_id_book and the trimmed field name. Returns
    ''' Nothing when there is no selection table or when an exception occurs, which is only written
    ''' to the console.
    ''' </summary>
    Private Function loadGlobalVariables() As CLS_BOOK_GLOVALVARIABLES()
        Try
            If Not IsNothing(frmVar.DsSelectFields11.SelectedFields) Then
                Dim arrVars As CLS_BOOK_GLOVALVARIABLES() = New CLS_BOOK_GLOVALVARIABLES() {}
                ' An empty filter keeps every current row, and deleted rows are excluded by
                ' DataViewRowState.CurrentRows.
                For Each row As DataRow In frmVar.DsSelectFields11.SelectedFields.Select("", "order", DataViewRowState.CurrentRows)
                    ' Grows the array by one per row: an empty array gets upper bound 0, giving
                    ' length 1, and the new slot is filled below.
                    ReDim Preserve arrVars(arrVars.Length)
                    arrVars(arrVars.Length - 1) = New CLS_BOOK_GLOVALVARIABLES
                    arrVars(arrVars.Length - 1).BookId = m_id_book
                    arrVars(arrVars.Length - 1).BookField = row("fieldname").ToString.Trim

                Next
                Return arrVars
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función EC200020.loadGlobalVariables(" & ex.TargetSite.Name & "): " & ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Save entry point. Validates the fields, copies the controls into objBook, then inserts when
    ''' m_id_book is 0 or updates otherwise.
    ''' </summary>
    Private Sub saveBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles saveBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If ValidateFields() Then
                    ' A new book gets its first CLS_BookInfo here; an existing one reuses the
                    ' instance Load fetched.
                    If IsNothing(objBook) Then objBook = New CLS_BookInfo
                    With objBook
                        .Name = txtNomBloq.Text.Trim
                        .Description = txtDescription.Text.Trim
                        .TemplateId = CInt(cboPlantilla.SelectedValue)
                        .InitialFolio = CInt(txtFolioIni.Text.Trim)
                        ' Reports and task lists are assigned from Tag only when it holds a
                        ' positive number. A blank or cleared box leaves objBook's current value
                        ' in place.
                        If Not txtReportexDoc.Tag Is Nothing AndAlso IsNumeric(txtReportexDoc.Tag) AndAlso CInt(txtReportexDoc.Tag) > 0 Then .Report1 = txtReportexDoc.Tag
                        If Not txtReportexBloq.Tag Is Nothing AndAlso IsNumeric(txtReportexBloq.Tag) AndAlso CInt(txtReportexBloq.Tag) > 0 Then .Report2 = txtReportexBloq.Tag
                        .OptionalProcess = txtProcOpc.Text.Trim
                        .OptionalParameters = txtParamOpc.Text.Trim
                        .MandatoryProcess = txtProcOblig.Text.Trim
                        .MandatoryParameters = txtParamOblig.Text.Trim
                        If Not txtTaskList1.Tag Is Nothing AndAlso IsNumeric(txtTaskList1.Tag) AndAlso CInt(txtTaskList1.Tag) > 0 Then .TaskList1 = txtTaskList1.Tag
                        If Not txtTaskList2.Tag Is Nothing AndAlso IsNumeric(txtTaskList2.Tag) AndAlso CInt(txtTaskList2.Tag) > 0 Then .TaskList2 = txtTaskList2.Tag

                        Dim bo As New CLS_Book
                        Dim cd As Integer

                        ' Insert path. It is blocked when ChkifBookExists reports the name is
                        ' already taken.
                        If m_id_book = 0 Then
                            'Validar que no exista el mismo nombre para nuevo libro
                            If Not bo.ChkifBookExists(.Name) Then
                                ' A new book starts its current folio at the initial folio.
                                .ActualFolio = CInt(txtFolioIni.Text.Trim)
                                cd = bo.Save(objBook)
                                ' Save must return a positive id. m_id_book is set before table
                                ' creation and variable loading so both use the new id.
                                If cd > 0 Then
                                    m_id_book = cd
                                    cd = bo.CreateNormalBookTables(objBook)
                                    ' Table creation and saveVariables count zero or more as
                                    ' success, unlike Save, which needs a value above zero.
                                    If cd >= 0 Then
                                        ' If the variables dialog was never opened,
                                        ' loadGlobalVariables returns Nothing, and that is what
                                        ' saveVariables receives.
                                        Dim varBook As CLS_BOOK_GLOVALVARIABLES() = loadGlobalVariables()
                                        cd = CLS_BOOK_GLOVALVARIABLES.saveVariables(m_id_book, varBook)
                                        If cd >= 0 Then
                                            MessageBox.Show("Book actualizado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            Me.Dispose()
                                        Else
                                            MessageBox.Show("Ocurrió un problema al tratar de actualizar las variables globales del book.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If

                                    Else
                                        MessageBox.Show("No fue posible crear las tablas de encabezado y detalle.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End If
                                    ' Runs after the table step whether it succeeded or not, so
                                    ' the form closes after any insert that Save accepted.
                                    Me.Dispose()
                                Else
                                    MessageBox.Show("Ocurrió un problema por lo cual el book no pudo grabarse.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            Else
                                MessageBox.Show("El nombre del book seleccionado ya existe, favor de elegir otro nombre.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                txtNomBloq.Focus()
                                ' Exit Sub still runs Finally, so the cursor and bEnableEvents are
                                ' restored and the user can pick another name.
                                Exit Sub
                            End If
                        Else
                            ' Updates are stamped with today's date and the current user's
                            ' initials before saving.
                            .LastModification = Today()
                            .LastUser = gUsuario.Iniciales
                            'Actualizar libro seleccionado
                            If bo.Save(objBook) > 0 Then

                                'Update variables
                                If Not frmVar Is Nothing AndAlso frmVar.DialogResult = DialogResult.OK Then
                                    Dim varBook As CLS_BOOK_GLOVALVARIABLES() = loadGlobalVariables()
                                    cd = CLS_BOOK_GLOVALVARIABLES.saveVariables(m_id_book, varBook)
                                    If cd >= 0 Then
                                        MessageBox.Show("Book actualizado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        ' Only this branch sets DialogResult OK before closing;
                                        ' the other success paths dispose the form instead.
                                        Me.DialogResult = Windows.Forms.DialogResult.OK
                                        Me.Close()

                                    Else
                                        MessageBox.Show("Ocurrió un problema al tratar de actualizar las variables globales del book.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If
                                Else
                                    MessageBox.Show("Book actualizado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.Dispose()
                                End If
                            Else
                                MessageBox.Show("Ocurrió un problema por lo cual el book no pudo ser actualizado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        End If
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función btnGuardar_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region
End Class
End Namespace
