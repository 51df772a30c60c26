' Runs the document-level commands of a book capture form: choosing a document number, loading it,
' and the new, delete, import, report, notes, formulations, optional-process, advanced-search and
' task-list actions. Every handler checks bEnableEvents, clears it, and shows a wait cursor, then
' restores both in Finally, so events raised by its own changes to the form are ignored. The
' handlers share m_objBook for the book settings, m_BookDoc for the current document, the header
' and detail field collections, and PredefinedFilter. Several handlers load a document by writing
' its number into txtNumDoc, turning events back on, and tabbing away so that txtNumDoc_Leave runs
' LoadDocument.
Option Explicit On

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.Classes
Imports DevExpress.XtraWaitForm

Namespace eBook
Partial Public Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Variables"
    ''' <summary>
    ''' Book settings read by these handlers: the header table name, the optional process and its
    ''' parameters, the two report ids and the book name used in log entries.
    ''' </summary>
    Protected m_objBook As CLS_BookInfo
    ''' <summary>
    ''' Detail template fields; they are combined with HeaderFields only when the formulations form
    ''' is opened.
    ''' </summary>
    Protected FieldsDET As CLS_Template_Field_Collection
    ''' <summary>
    ''' Notes form kept between clicks, so a note window closed with anything other than Cancel is
    ''' shown again instead of being rebuilt.
    ''' </summary>
    Protected frmNotes As xEBN180021
    ''' <summary>
    ''' Extra SQL condition for document lookups. Blank or whitespace means no condition. It is also
    ''' passed to the advanced search and import forms.
    ''' </summary>
    Protected PredefinedFilter As String = ""
    ''' <summary>
    ''' Writes log entries before the optional process is launched and before an import or a delete
    ''' is attempted.
    ''' </summary>
    Protected BitacoraBAL As LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
    ''' <summary>
    ''' When set, the document help runs against this connection; when empty, the help uses its own
    ''' default connection.
    ''' </summary>
    Public ConnectionString As String
    ''' <summary>
    ''' Current document; dtEnc holds its header rows, and this object carries out delete, import
    ''' and document-number updates.
    ''' </summary>
    Protected m_BookDoc As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Opens a lookup over the book's header table. The first column is num_doc, headed "Folio",
    ''' and up to five more columns come from the header template fields. A positive number chosen
    ''' in the lookup is then loaded by tabbing out of the box.
    ''' </summary>
    Private Sub txtNumDoc_DoubleClick(sender As Object, e As EventArgs) Handles txtNumDoc.DoubleClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Dim FieldsHd As New CLS_Template_Field_Collection
                Dim help As CLS_PERFORMHELP
                Dim sWhere As String = ""
                Dim objHM As New CLS_TabEstInfo

                With objHM
                    .Description = "Ayuda de Documentos"
                    .TableName = m_objBook.HeaderTableName
                    .Field1 = "num_doc"
                    .Header1 = "Folio"

                    If Not HeaderFields Is Nothing AndAlso HeaderFields.Count > 0 Then
                        FieldsHd = CLS_Template_Field_Collection.getBaseFields(HeaderFields)

                        If Not FieldsHd Is Nothing AndAlso FieldsHd.Count > 0 Then
                            Dim iIndex As Integer = 0

                            ' iIndex only advances on non-null rows, so a Nothing entry leaves no
                            ' gap. Fields after the fifth usable one are ignored, because only
                            ' Field2 through Field6 exist.
                            For Each row As CLS_Template_Fields In FieldsHd
                                If Not row Is Nothing Then
                                    Select Case iIndex
                                        Case 0
                                            .Field2 = row.FieldName
                                            .Header2 = row.Description
                                        Case 1
                                            .Field3 = row.FieldName
                                            .Header3 = row.Description
                                        Case 2
                                            .Field4 = row.FieldName
                                            .Header4 = row.Description
                                        Case 3
                                            .Field5 = row.FieldName
                                            .Header5 = row.Description
                                        Case 4
                                            .Field6 = row.FieldName
                                            .Header6 = row.Description
                                    End Select

                                    iIndex += 1
                                End If
                            Next
                        End If
                    End If

                    ' The predefined filter is parenthesised so its own ORs cannot leak into the
                    ' conditions that follow. For example, "tipo = 1 OR tipo = 2" becomes "(tipo =
                    ' 1 OR tipo = 2) AND ".
                    sWhere = CStr(IIf(PredefinedFilter.Trim <> String.Empty, "(" & PredefinedFilter & ") AND ", ""))

                    ' A user who may supervise but not approve sees only documents whose usuario
                    ' matches their login; all other users see every document. Quotes in the login
                    ' are doubled, so O'Neil becomes 'O''Neil'. Both branches also exclude num_doc
                    ' values of zero or below.
                    If CType(gUsuario, CLS_ELEMENTO).Permisos(CLS_USUARIO.eOpciones.Aprobar) = False AndAlso CType(gUsuario, CLS_ELEMENTO).Permisos(CLS_USUARIO.eOpciones.Supervisar) Then
                        sWhere = sWhere & "usuario = '" & Replace(gUsuario.Login, "'", "''") & "' and num_doc > 0"
                    Else
                        sWhere = sWhere & "num_doc > 0"
                    End If

                    help = New CLS_PERFORMHELP(txtNumDoc, objHM, False, sWhere, 0)
                    If String.IsNullOrEmpty(ConnectionString) Then
                        help.PerformHelp()
                    Else
                        help.PerformHelp(ConnectionString)
                    End If

                    ' The help leaves its choice in txtNumDoc. A blank or zero value skips
                    ' loading. Events are switched on only around ProcessTabKey, so the Leave
                    ' handler passes its guard; they are switched off again so that Finally stays
                    ' the single place that restores them.
                    If txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text) AndAlso CInt(txtNumDoc.Text.Trim) > 0 Then
                        bEnableEvents = True

                        Me.ProcessTabKey(True)

                        bEnableEvents = False
                    End If
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en la función txtNumDoc_DoubleClick({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                ' Runs on success, on cancel and after an error, so the form never stays locked
                ' with events disabled.
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' F4 gives the same lookup as a double-click, which is the key the Enter hint advertises.
    ''' </summary>
    Private Sub txtNumDoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumDoc.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            txtNumDoc_DoubleClick(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Lets only digits and control keys such as Backspace reach the box; setting Handled discards
    ''' every other character typed.
    ''' </summary>
    Private Sub txtNumDoc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumDoc.KeyPress
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                    e.Handled = True
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función txtNumDoc_KeyPress(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Leaving the number box is the point at which the document is loaded. The progress bar item
    ''' is hidden in Finally whether or not the load succeeded.
    ''' </summary>
    Private Sub txtNumDoc_Leave(sender As Object, e As EventArgs) Handles txtNumDoc.Leave
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                LoadDocument()
            Catch ex As Exception
                MessageBox.Show(String.Format("txtNumDoc_Leave({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtNumDoc_Enter(sender As Object, e As EventArgs) Handles txtNumDoc.Enter
        SetProgramMessage("<F4> para ayuda de documentos")
    End Sub

    ''' <summary>
    ''' Starts a new document through NewDocument, inside the same event guard as the other
    ''' commands.
    ''' </summary>
    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles NewDocumentBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                NewDocument()
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbNew_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the help form modally, passing it this form's documentation URL.
    ''' </summary>
    Private Sub tsbInfo_Click(sender As Object, e As EventArgs) Handles KeyHelpBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Using frm As New EA100020
                    frm.UrlDocumentation = Me.UrlDocumentation
                    frm.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbInfo_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Launches the book's external process for the current document. Nothing runs unless a process
    ''' path is set and SaveDocumentToExecuteThisOption returns True.
    ''' </summary>
    Private Sub tsbOptionalProcess_Click(sender As Object, e As EventArgs) Handles OptionalProcessBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If Not m_objBook Is Nothing AndAlso Not String.IsNullOrEmpty(m_objBook.OptionalProcess.Trim) Then
                    If SaveDocumentToExecuteThisOption() Then
                        ' The command line is the process path, a space, and the parameters
                        ' expanded with the document number. A blank, non-numeric or zero box
                        ' passes 0; for example, "15" passes 15.
                        Dim sProcess As String = m_objBook.OptionalProcess & " " & parseParametros(m_objBook.OptionalParameters, CInt(IIf(txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text.Trim) AndAlso CInt(txtNumDoc.Text.Trim) <> 0, txtNumDoc.Text, 0)))
                        ' Only the path itself is checked for existence, so any arguments must
                        ' come from OptionalParameters and not from OptionalProcess.
                        Dim oFileinfo As New IO.FileInfo(m_objBook.OptionalProcess.Trim)

                        If Not oFileinfo.Exists Then
                            MessageBox.Show("El proceso especificado no se encuentra", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            BitacoraBAL.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Log, String.Format("eBookCaptura: Book [{0}] Se manda a ejecutar el proceso [{1}].", m_objBook.Name, sProcess))
                            ' Wait is False, so the form does not block while the external program
                            ' runs; the log entry above is written before the launch.
                            Shell(sProcess, AppWinStyle.NormalFocus, False, -1)
                        End If
                    End If
                Else
                    MessageBox.Show("Este book no tiene configurado ningún proceso opcional.")
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbOptionalProcess_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub tsbFormulations_Click(sender As Object, e As EventArgs) Handles FormulationsBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' The formulations form receives the header fields and the detail fields joined
                ' into one collection.
                Using Frm As New xEBC400012
                    Frm.Fields = HeaderFields + FieldsDET
                    Frm.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show("Error en la función txtValue_Leave(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub tsbNotes_Click(sender As Object, e As EventArgs) Handles NotesBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' A new notes form is built only when none exists yet or the last one was
                ' cancelled; a reused form keeps the table and number it was created with. An
                ' empty box opens notes for document 0.
                If frmNotes Is Nothing OrElse frmNotes.DialogResult = DialogResult.Cancel Then
                    If txtNumDoc.Text.Trim <> "" Then
                        frmNotes = New xEBN180021(m_objBook.HeaderTableName, CInt(txtNumDoc.Text.Trim))
                    Else
                        frmNotes = New xEBN180021(m_objBook.HeaderTableName, 0)
                    End If

                End If
                frmNotes.ShowDialog()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en la función tsbNotes_Click({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs one of the book's two configured reports for the document in the box. The document must
    ''' first be saved through SaveDocumentToExecuteThisOption.
    ''' </summary>
    Private Sub tsbReport_Click(sender As Object, e As EventArgs) Handles ReportsBarButtonItem.ItemClick
        Dim sRutasReportes = mod_path_(Application.StartupPath)
        Dim iIdtipo_reporte As Integer = 0

        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                RibbonControl.Focus()

                If Not m_objBook Is Nothing AndAlso (m_objBook.Report1.Trim() <> "" OrElse m_objBook.Report2.Trim <> "") Then
                    ' When both report ids are positive numbers, the user picks one from a two-row
                    ' list; cancelling that list leaves the id at 0, so no report runs. Otherwise
                    ' the first valid id wins. For example, Report1 "abc" with Report2 "7" runs
                    ' report 7.
                    If m_objBook.Report1.Trim <> "" AndAlso IsNumeric(m_objBook.Report1) AndAlso CInt(m_objBook.Report1) > 0 AndAlso m_objBook.Report2 <> "" AndAlso IsNumeric(m_objBook.Report2) AndAlso CInt(m_objBook.Report2) > 0 Then
                        Dim dtReports As New DataTable("Reports")
                        dtReports.Columns.Add("Id", GetType(Integer))
                        dtReports.Columns.Add("Report", GetType(String))

                        Dim objReportBAL As New CLS_ReportBAL
                        Dim dr As DataRow = dtReports.NewRow

                        dr("Id") = m_objBook.Report1
                        dr("Report") = objReportBAL.GetReportName(CInt(m_objBook.Report1))
                        dtReports.Rows.Add(dr)

                        dr = dtReports.NewRow
                        dr("Id") = m_objBook.Report2
                        dr("Report") = objReportBAL.GetReportName(CInt(m_objBook.Report2))
                        dtReports.Rows.Add(dr)

                        Dim row As DataRow = ayudaF4x_(dtReports, "", "Reportes Disponibles", "Id", "Id", "Report", "Reporte", "", "", "", "")

                        If Not row Is Nothing Then
                            iIdtipo_reporte = CInt(row.Item("id"))
                        End If
                    Else
                        If m_objBook.Report1.Trim <> "" AndAlso IsNumeric(m_objBook.Report1) AndAlso CInt(m_objBook.Report1) > 0 Then
                            iIdtipo_reporte = CInt(m_objBook.Report1.Trim)
                        ElseIf m_objBook.Report2.Trim <> "" AndAlso IsNumeric(m_objBook.Report2) AndAlso CInt(m_objBook.Report2) > 0 Then
                            iIdtipo_reporte = CInt(m_objBook.Report2.Trim)
                        End If
                    End If

                    ' The id is tested first, so AndAlso skips the save when no report was chosen.
                    ' The report receives a single parameter: the document number as text.
                    If iIdtipo_reporte > 0 AndAlso SaveDocumentToExecuteThisOption() Then
                        Dim xParams2 As ArrayList

                        SetProgramMessage("Ejecutando el reporte...")
                        Dim oReportes As New CLS_Report
                        xParams2 = New ArrayList
                        xParams2.Add(txtNumDoc.Text.Trim)

                        oReportes.PerformReport(iIdtipo_reporte, xParams2, 0)
                    End If
                    ' This runs whether or not a report was executed, when the box holds a number.
                    If txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text) Then
                        m_BookDoc.SetNumDocto(CInt(txtNumDoc.Text))
                    End If
                Else
                    MessageBox.Show("No existe un reporte configurado para este book.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbReport_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Clears the "Ejecutando el reporte..." status message on every exit path.
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The search grid gets the fixed header fields plus the book's header fields, ordered by tab
    ''' index. A confirmed pick with a positive number is written to the box and loaded by tabbing
    ''' out with events enabled.
    ''' </summary>
    Private Sub tsbAdvancedSearch_Click(sender As Object, e As EventArgs) Handles AdvancedSearchBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Using Frm As New xEBB140017
                    With Frm
                        Dim FieldsEnc As CLS_Template_Field_Collection = New CLS_Book().GetFixedFields("E")

                        .Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(FieldsEnc + HeaderFields)
                        .PredefinedFilter = PredefinedFilter
                        .Book = m_objBook

                        .ShowDialog(Me)

                        If .DialogResult = DialogResult.OK AndAlso .SelectedDocument > 0 Then
                            txtNumDoc.Text = CStr(.SelectedDocument)

                            bEnableEvents = True
                            txtNumDoc.Focus()
                            Me.ProcessTabKey(True)
                            bEnableEvents = False
                        End If
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbAdvancedSearch_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Copies a document from another book into the current one. The import runs only on OK, with a
    ''' positive selection and a selected combo item whose type is exactly CLS_BookInfo.
    ''' </summary>
    Private Sub tsbImport_Click(sender As Object, e As EventArgs) Handles ImportDocumentBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Dim Fields As CLS_Template_Field_Collection
                Dim ID As Integer

                Using Frm As EB140016 = New EB140016
                    With Frm
                        Fields = New CLS_Book().GetFixedFields("E")

                        .Fields = Fields + HeaderFields
                        .PredefinedFilter = PredefinedFilter
                        .Book = m_objBook
                        .AllowImport = True

                        .ShowDialog()

                        If .DialogResult = DialogResult.OK AndAlso .SelectedDocument > 0 AndAlso Not .tscBooks.ComboBox.DataSource Is Nothing AndAlso Not .tscBooks.ComboBox.SelectedItem Is Nothing AndAlso GetType(CLS_BookInfo).Equals(.tscBooks.ComboBox.SelectedItem.GetType) Then
                            BitacoraBAL.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Log, String.Format("eBookCaptura: Book [{0}] Intenta la importación del documento [{1}]", m_objBook.Name, .SelectedDocument))
                            ' bEnableEvents is still False here, so the Leave raised by this tab
                            ' does not load a document; the tab only moves focus out of the box.
                            txtNumDoc.Focus()
                            Me.ProcessTabKey(True)
                            ID = CType(.tscBooks.ComboBox.SelectedItem, CLS_BookInfo).Id

                            m_BookDoc.ImportDocument(ID, .SelectedDocument)

                            ' Link references are cleared once the imported data is in place.
                            objDocumentUI.ClearLinkReferences()
                        End If
                    End With
                End Using

                ' Runs after the dialog closes whatever its result, emptying the number box and
                ' hiding the edit indicator.
                If txtNumDoc.Text.Trim.Trim <> "" Then
                    txtNumDoc.Text = ""

                    picEdit.Visible = False
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbImport_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded document. It needs a number in the box and at least one header row in
    ''' m_BookDoc; without these the click does nothing.
    ''' </summary>
    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles DeleteDocumentBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If txtNumDoc.Text.Trim <> "" AndAlso Not m_BookDoc Is Nothing AndAlso Not m_BookDoc.dtEnc Is Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                    ' A result of zero or less means the user may not change this document, and
                    ' the "belongs to another person" warning is shown instead.
                    If m_BookDoc.ValidateDocumentforModification() > 0 Then
                        If MessageBox.Show("¿Confirma que desea eliminar este documento?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' The second confirmation appears only when other documents reference
                            ' this one through a lookup; OrElse skips it otherwise.
                            If Not m_BookDoc.DocumentisUsedbyAnother() OrElse MessageBox.Show("Existen otros documentos que están haciendo referencia a este mediante una ayuda, ¿Desea eliminar de todos modos?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' A failed delete shows a warning and leaves the form as it was. A
                                ' successful one clears the form and the number box and returns
                                ' focus to the box. The log entry is written before the attempt
                                ' either way.
                                Try
                                    BitacoraBAL.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Log, String.Format("eBookCaptura: Book [{0}] Intenta el borrado del documento [{1}]", m_objBook.Name, txtNumDoc.Text))
                                    Dim applied = m_BookDoc.Delete()
                                    MessageBox.Show("Documento eliminado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ClearForm()
                                    txtNumDoc.Text = ""
                                    txtNumDoc.Focus()
                                Catch ex1 As Exception
                                    MessageBox.Show("Ocurrió un problema por lo cual el documento no puede ser eliminado: " & ex1.Message, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End Try

                            End If
                        End If
                    Else
                        MessageBox.Show("El documento pertenece a otra persona y no puede ser alterado", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbDelete_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the book's task lists through ExecuteTaskLists, inside the same event guard as the
    ''' other commands.
    ''' </summary>
    Private Sub tsbTaskList_Click(sender As Object, e As EventArgs) Handles TaskListsBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Call ExecuteTaskLists()
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbTaskList_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region


End Class
End Namespace
