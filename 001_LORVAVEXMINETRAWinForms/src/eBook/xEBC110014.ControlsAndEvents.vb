' Builds and drives a template-driven document entry form. CreateControls reads the header ("E")
' and detail ("D") field definitions and sorts them by tab index. It then creates one typed editor
' per header field, binding most of them to the header table, and configures the detail grid plus
' a matching totals grid. InitDocument shows the form, loads a document when a number, parent or
' single-document context calls for it, and adjusts the ribbon buttons for that mode. The book's
' special events are loaded into BookSpecialEvents, and the Fire methods run the first configured
' handler for an event type through xBook.BookEventHandlers.ExecuteHandler. PerformStep is called
' after each phase to advance progress, and most errors are shown in message boxes rather than
' rethrown.
Imports System.Data.SqlClient

Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.GlobalFunctions
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.BusinessLayer.Finance

Namespace eBook
Partial Public Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Declaraciones de Variables"

    ''' <summary>
    ''' Event handlers configured for this book, filled by LoadBookSpecialEvents. While this is
    ''' Nothing, every Fire method finds no handler name and runs nothing, and
    ''' FireBeforeSavingDocument returns True.
    ''' </summary>
    Protected BookSpecialEvents As List(Of BookSpecialEventInfo)

    ''' <summary>
    ''' Document number to open. InitDocument writes it into txtNumDoc and uses it to decide whether
    ''' to load. A value of zero also hides the delete button in child or single-document mode.
    ''' </summary>
    Private m_num_doc As Integer
    ''' <summary>
    ''' Predefined filter id. LoadFilter uses it only when it is positive and no filter text has
    ''' been set yet.
    ''' </summary>
    Private m_FilterId As Integer


#End Region

#Region "Creación de Controles"

    ''' <summary>
    ''' Header definitions are fetched only while HeaderFields is still Nothing, so a set assigned
    ''' earlier is kept. Detail definitions are fetched on every call. If an exception occurs, the
    ''' remaining phases and their PerformStep calls are skipped and the error is shown with the
    ''' name of the method that threw.
    ''' </summary>
    Protected Overridable Sub CreateControls()

        Try

            Dim BookFields As CLS_Template_Field_Collection

            Dim SummatoryCount As Integer = 0
            Dim TotColm As Boolean = False
            BookFields = m_Template.Fields
            SetProgramMessage("Obteniendo la configuración de campos de encabezado...")
            ' With no connection string, the overload without one is used. Otherwise isView
            ' chooses between the form's own connection (False) and the global system connection.
            If String.IsNullOrEmpty(ConnectionString) Then
                If HeaderFields Is Nothing Then
                    HeaderFields = CLS_Template_Field_Collection.getTemplateFields(Me.m_TemplateId, "E")
                End If

            Else
                If HeaderFields Is Nothing Then
                    HeaderFields = CLS_Template_Field_Collection.getTemplateFields(Me.m_TemplateId, "E", IIf(isView = False, ConnectionString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
                End If


            End If

            PerformStep()
            SetProgramMessage("Obteniendo la configuración de campos de detalle...")
            If String.IsNullOrEmpty(ConnectionString) Then
                FieldsDET = CLS_Template_Field_Collection.getTemplateFields(Me.m_TemplateId, "D")
            Else
                FieldsDET = CLS_Template_Field_Collection.getTemplateFields(Me.m_TemplateId, "D", IIf(isView = False, ConnectionString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
            End If
            PerformStep()

            SetProgramMessage("Ordenando los campos para captura...")
            ' Both lists are replaced by tab-index-ordered copies before any control is created,
            ' so controls are created and added in that order.
            HeaderFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(HeaderFields)
            FieldsDET = CLS_Template_Field_Collection.SortFieldsByTabIndex(FieldsDET)

            SetProgramMessage("Cargando campos de Encabezado...")

            If Not HeaderFields Is Nothing AndAlso HeaderFields.Count > 0 Then
                For Each fld As CLS_Template_Fields In HeaderFields
                    ' A field is skipped when its FieldName has no column in dtEnc, or when its
                    ' type, after trimming and upper-casing, matches none of the six cases below.
                    ' For example, " fecha " matches FECHA, while an unknown type creates nothing.
                    If Not fld Is Nothing AndAlso m_BookDoc.dtEnc.Columns.Contains(fld.FieldName) Then
                        Select Case fld.FieldType.Trim.ToUpper
                            Case "ARCHIVO"
                                Dim ctlFile As New CTRL_FILE(fld, objDocumentUI)
                                With ctlFile
                                    If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                    .Book = m_objBook
                                    If Not tbcEncabezado Is Nothing Then
                                        ' A control is placed on a tab page only when PageIndex is
                                        ' below the page count. Otherwise it gets no parent,
                                        ' although its handlers and binding are still set up.
                                        If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                            tbcEncabezado.TabPages(0).Controls.Add(ctlFile)
                                            tbcEncabezado.TabPages(0).Controls.Remove(ctlFile)
                                            tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlFile)
                                        End If
                                    Else
                                        ' Without a tab control, every header control goes
                                        ' straight into the header panel and PageIndex is ignored.
                                        pnlEncabezado.Controls.Add(ctlFile)
                                    End If
                                    AddHandler ctlFile.My_Message, AddressOf ControlMessaging
                                    AddHandler ctlFile.My_TextMessaging, AddressOf ControlMessaging
                                    .BindTable(m_BookDoc.dtEnc)
                                End With
                            Case "TEXTO"
                                ' Multi-line text fields get a memo editor and single-line ones a
                                ' plain text editor. Both also forward My_TextMessaging to
                                ' ControlMessaging.
                                If fld.MultiLine Then
                                    Dim ctlMemo As New CTRL_MEMO(fld, objDocumentUI)
                                    With ctlMemo
                                        If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                        .Book = m_objBook
                                        If Not tbcEncabezado Is Nothing Then
                                            If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                                tbcEncabezado.TabPages(0).Controls.Add(ctlMemo)
                                                tbcEncabezado.TabPages(0).Controls.Remove(ctlMemo)
                                                tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlMemo)
                                            End If
                                        Else
                                            pnlEncabezado.Controls.Add(ctlMemo)
                                        End If
                                        AddHandler ctlMemo.My_Message, AddressOf ControlMessaging
                                        AddHandler ctlMemo.My_TextMessaging, AddressOf ControlMessaging
                                        .BindTable(m_BookDoc.dtEnc)
                                    End With
                                Else
                                    Dim ctlTexto As New CTRL_TEXTO(fld, objDocumentUI)
                                    With ctlTexto
                                        If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                        .Book = m_objBook
                                        If Not tbcEncabezado Is Nothing Then
                                            If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                                tbcEncabezado.TabPages(0).Controls.Add(ctlTexto)
                                                tbcEncabezado.TabPages(0).Controls.Remove(ctlTexto)
                                                tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlTexto)
                                            End If
                                        Else
                                            pnlEncabezado.Controls.Add(ctlTexto)
                                        End If
                                        AddHandler ctlTexto.My_Message, AddressOf ControlMessaging
                                        AddHandler ctlTexto.My_TextMessaging, AddressOf ControlMessaging
                                        .BindTable(m_BookDoc.dtEnc)
                                    End With
                                End If
                            Case "FECHA"
                                ' The date control is the only header type here with no BindTable
                                ' call, and only its My_Message event is handled.
                                Dim ctlFecha As New CTRL_FECHA(fld, objDocumentUI)
                                With ctlFecha
                                    If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                    .Book = m_objBook
                                    If Not tbcEncabezado Is Nothing Then
                                        If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                            tbcEncabezado.TabPages(0).Controls.Add(ctlFecha)
                                            tbcEncabezado.TabPages(0).Controls.Remove(ctlFecha)
                                            tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlFecha)
                                        End If
                                    Else
                                        pnlEncabezado.Controls.Add(ctlFecha)
                                    End If
                                    AddHandler ctlFecha.My_Message, AddressOf ControlMessaging
                                End With
                            Case "CLAVE"
                                Dim ctlClave As New CTRL_CLAVE(fld, objDocumentUI)
                                With ctlClave
                                    If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                    .Book = m_objBook
                                    If Not tbcEncabezado Is Nothing Then
                                        If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                            tbcEncabezado.TabPages(0).Controls.Add(ctlClave)
                                            tbcEncabezado.TabPages(0).Controls.Remove(ctlClave)
                                            tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlClave)
                                        End If
                                    Else
                                        pnlEncabezado.Controls.Add(ctlClave)
                                    End If
                                    AddHandler ctlClave.My_Message, AddressOf ControlMessaging
                                    .BindTable(m_BookDoc.dtEnc)
                                End With

                            Case "NUMERO"
                                Dim ctlNumero As New CTRL_NUMERO(fld, objDocumentUI)
                                With ctlNumero
                                    If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                    .Book = m_objBook
                                    If Not tbcEncabezado Is Nothing Then
                                        If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                            tbcEncabezado.TabPages(0).Controls.Add(ctlNumero)
                                            tbcEncabezado.TabPages(0).Controls.Remove(ctlNumero)
                                            tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlNumero)
                                        End If
                                    Else
                                        pnlEncabezado.Controls.Add(ctlNumero)
                                    End If
                                    AddHandler ctlNumero.My_Message, AddressOf ControlMessaging
                                    .BindTable(m_BookDoc.dtEnc)
                                End With

                            Case "SINO"
                                ' Yes/no fields get a checkbox control, wired the same way as the
                                ' number and key controls.
                                Dim ctlCheck As New CTRL_CheckBox(fld, objDocumentUI)
                                With ctlCheck
                                    If Not String.IsNullOrEmpty(ConnectionString) Then .ConnectionString = ConnectionString
                                    .Book = m_objBook
                                    If Not tbcEncabezado Is Nothing Then
                                        If fld.PageIndex < tbcEncabezado.TabPages.Count Then
                                            tbcEncabezado.TabPages(0).Controls.Add(ctlCheck)
                                            tbcEncabezado.TabPages(0).Controls.Remove(ctlCheck)
                                            tbcEncabezado.TabPages(fld.PageIndex).Controls.Add(ctlCheck)
                                        End If
                                    Else
                                        pnlEncabezado.Controls.Add(ctlCheck)
                                    End If
                                    AddHandler ctlCheck.My_Message, AddressOf ControlMessaging
                                    .BindTable(m_BookDoc.dtEnc)
                                End With
                        End Select
                    End If
                Next
            End If


            PerformStep()
            SetProgramMessage("Cargando campos de Detalle...")

            If Not FieldsDET Is Nothing AndAlso FieldsDET.Count > 0 Then
                ' Field definitions, the UI helper and the book id are assigned before LoadColumns
                ' builds the grid columns from dtDet.
                With dgvDetail
                    .Fields = FieldsDET
                    .DocumentUI = objDocumentUI
                    .BookId = m_objBook.Id
                    .LoadColumns(m_BookDoc.dtDet)
                End With

                AddHandler dgvDetail.MyControlMessaging, AddressOf ControlMessaging

                ' Creamos los totales para las columnas que lo indiquen, tomando como base las características y tamaño de columnas del grid.
                With dgvSummatories
                    ' One totals column is created per detail column except IDDET. Each copies
                    ' visibility, format, data property and width so it lines up under the grid.
                    ' Example: columns IDDET, Item (TEXTO) and Amount (NUMERO, totalizable) give
                    ' two totals columns with headers "" and "Amount", and TotColm becomes True.
                    For Each col As DataGridViewColumn In dgvDetail.Columns
                        If Not col.DataPropertyName.Trim.ToUpper = "IDDET" Then
                            Dim newCol As New DataGridViewTextBoxColumn
                            ' GetType().Equals matches the exact type only, so a column of any
                            ' other type, including a derived one, keeps a blank header and never
                            ' sets TotColm.
                            If GetType(CLS_FieldTextBoxColumn).Equals(col.GetType) AndAlso CType(col, CLS_FieldTextBoxColumn).Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso CType(col, CLS_FieldTextBoxColumn).Field.isTotalizable Then
                                newCol.HeaderText = col.HeaderText
                                TotColm = True
                            Else
                                newCol.HeaderText = ""
                            End If
                            newCol.Visible = col.Visible
                            newCol.DefaultCellStyle.Format = col.DefaultCellStyle.Format
                            newCol.DataPropertyName = col.DataPropertyName
                            newCol.Width = col.Width
                            .Columns.Add(newCol)
                        End If
                    Next
                    ' The totals grid is shown only when at least one detail column is numeric and
                    ' totalizable.
                    .Visible = TotColm
                End With


            End If

            PerformStep()

            ' Excel import of the detail is disabled here in every case.
            ImportDetailFromExcelBarButtonItem.Enabled = False

            ' With no detail fields, the detail panel is hidden, the header panel fills the form
            ' and Excel export is disabled. Otherwise the header panel takes its height from the
            ' template.
            If FieldsDET Is Nothing OrElse FieldsDET.Count <= 0 Then
                pnlDetail.Visible = False
                pnlEncabezado.Dock = DockStyle.Fill
                ExportDetailToExcelBarButtonItem.Enabled = False
            Else
                If Not m_Template Is Nothing Then pnlEncabezado.Height = m_Template.PnlHeight
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC110014.CreateControls({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub InitDocument()

        Try

            ' Show runs before Focus because a control on a form that is not visible cannot take
            ' focus.
            Show()
            txtNumDoc.Focus()
            If m_num_doc > 0 Then
                SetProgramMessage("Buscando documento...")
                ' The Integer is converted implicitly to text, so 125 becomes "125".
                txtNumDoc.Text = m_num_doc
            End If

            ' A document is loaded unless both the parent and the number are zero or less, and
            ' single-document mode always forces a load. Example: parent 0 with number 0 gives an
            ' empty form, while parent 0 with number 7 loads document 7.
            If Not (m_BookParent <= 0 AndAlso m_num_doc <= 0) OrElse m_OneDocument Then
                LoadDocument()
            End If


            ' In child-of-parent or single-document mode, search, import, new and navigation are
            ' hidden and the number box is disabled. Delete is hidden only when no document number
            ' was given.
            If m_BookParent > 0 OrElse m_OneDocument Then
                AdvancedSearchBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                ImportDocumentBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                NewDocumentBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                If m_num_doc = 0 Then
                    DeleteDocumentBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                End If
                NavigateRowsBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                txtNumDoc.Enabled = False

                ' Read-only mode additionally disables save and delete and locks both the detail
                ' grid and the header fields.
                If [ReadOnly] Then
                    SaveBarButtonItem.Enabled = False
                    DeleteDocumentBarButtonItem.Enabled = False
                    objDocumentUI.ChangeDetailGridReadOnlyProperty(True)
                    objDocumentUI.ChangeHeaderFieldsReadOnlyProperty(True)
                End If
            End If

            ' VISIBILITY OF BUTTON SIGN
            '- permite conocer si un libro tiene circulos de firmas asociados
            Dim CiclosDeFirmasBAL As New CLS_CicloDeFirmasBAL()
            Dim dt As DataTable
            ' The signature-cycle lookup is keyed by m_BookId, while the rest of this code uses
            ' m_objBook.Id.
            dt = CiclosDeFirmasBAL.GetCiclosByBookId(m_BookId)
            'FIN PARCHE

            SignDocBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ' The sign button starts hidden and is shown only when the query returns at least one
            ' row. A Nothing or empty table leaves it hidden.
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then SignDocBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            End If

            ' This progress step is reached only when no exception occurred above.
            PerformStep()
        Catch ex As Exception
            MessageBox.Show("Error en la función EC110013.InitDocument: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the filter text from the template filter and its parameters. Filter text that is
    ''' already present is never overwritten.
    ''' </summary>
    Private Sub LoadFilter()

        Try

            If m_FilterId > 0 AndAlso PredefinedFilter.Trim = "" Then
                PredefinedFilter = CLS_PERFORMFILTERS.GetTemplateFilterString(m_FilterId, m_FilterParams, True)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("EC110013.LoadFilter: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Queries by example, with only BookId set on the search object, and replaces the whole list.
    ''' On failure the previous list is kept and the error is shown.
    ''' </summary>
    Private Sub LoadBookSpecialEvents()

        Try

            Dim SearchObject As New BookSpecialEventInfo
            SearchObject.BookId = m_objBook.Id
            BookSpecialEvents = CLS_BookSpecialEvent.FindBy(SearchObject)

        Catch ex As Exception
            MessageBox.Show(String.Format("LoadBookSpecialEvents: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Returns the delegate name of the first event in the list whose type matches and whose name
    ''' is not empty. It returns an empty string when there is no match or the list is Nothing.
    ''' Example: entries [Save with name "", Save with name "OnSave"] give "OnSave".
    ''' </summary>
    Private Function GetDelegateNameForEvent(ByVal EventType As BookSpecialEventInfo.eEventType) As String

        Dim rstFuncName As String = ""

        Try

            Dim StrOut As String = ""

            If Not BookSpecialEvents Is Nothing Then

                For Each ev As BookSpecialEventInfo In BookSpecialEvents

                    If Not ev Is Nothing AndAlso ev.EventTypeId = EventType AndAlso Not String.IsNullOrEmpty(ev.xBookDelegateName) Then

                        StrOut = ev.xBookDelegateName
                        Exit For

                    End If

                Next

            End If

            rstFuncName = StrOut

        Catch ex As Exception
            MessageBox.Show(String.Format("GetDelegateNameForEvent: {0}", ex.Message))
        End Try

        Return rstFuncName

    End Function


    ''' <summary>
    ''' Uses the same selection rule as GetDelegateNameForEvent, so it returns the entry whose name
    ''' that method reports. With no match it returns a new empty BookSpecialEventInfo rather than
    ''' Nothing, and it returns Nothing only after an exception.
    ''' </summary>
    Private Function GetEventHandler(ByVal EventType As BookSpecialEventInfo.eEventType) As BookSpecialEventInfo

        Dim rstValue As BookSpecialEventInfo
        Try

            Dim StrOut As String = ""
            Dim outEvent As New BookSpecialEventInfo

            If Not BookSpecialEvents Is Nothing Then

                For Each ev As BookSpecialEventInfo In BookSpecialEvents

                    If Not ev Is Nothing AndAlso ev.EventTypeId = EventType AndAlso Not String.IsNullOrEmpty(ev.xBookDelegateName) Then
                        outEvent = ev

                        Exit For

                    End If

                Next

            End If

            rstValue = outEvent

        Catch ex As Exception
            MessageBox.Show(String.Format("GetDelegateNameForEvent: {0}", ex.Message))
            rstValue = Nothing
        End Try

        Return rstValue

    End Function


    Private Sub FireDocumentSelectionChanged()

        Try
            ' Both lookups walk the list with identical criteria, so the name and the parameter
            ' object come from the same entry. The object created on the next line is immediately
            ' replaced.
            Dim NameOfFunction As String = GetDelegateNameForEvent(BookSpecialEventInfo.eEventType.AlSeleccionarDocumentoExistente)
            Dim ParametersSearchObject As New BookSpecialEventInfo
            ParametersSearchObject = GetEventHandler(BookSpecialEventInfo.eEventType.AlSeleccionarDocumentoExistente)

            ' The handler runs only when a name was found, which also avoids reading parameters
            ' from the empty placeholder entry.
            If Not String.IsNullOrEmpty(NameOfFunction) Then
                xBook.BookEventHandlers.ExecuteHandler(Me, NameOfFunction, ParametersSearchObject.InParameters, ParametersSearchObject.OutParameters)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("FireDocumentSelectionChanged: {0}", ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Runs the handler configured for after-save, if any, passing that entry's in and out
    ''' parameters. Errors are shown and not rethrown.
    ''' </summary>
    Private Sub FireAfterDocumentIsSaved()
        Try

            Dim NameOfFunction As String = GetDelegateNameForEvent(BookSpecialEventInfo.eEventType.DespuesDeGuardarDocumento)
            Dim ParametersSearchObject As New BookSpecialEventInfo
            ParametersSearchObject = GetEventHandler(BookSpecialEventInfo.eEventType.DespuesDeGuardarDocumento)

            If Not String.IsNullOrEmpty(NameOfFunction) Then
                xBook.BookEventHandlers.ExecuteHandler(Me, NameOfFunction, ParametersSearchObject.InParameters, ParametersSearchObject.OutParameters)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("FireAfterDocumentIsSaved: {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Runs the handler configured for new-document creation, if any, using the same lookup as the
    ''' other Fire methods.
    ''' </summary>
    Private Sub FireNewDocumentCreating()

        Try
            Dim NameOfFunction As String = GetDelegateNameForEvent(BookSpecialEventInfo.eEventType.AlCrearDocumentoNuevo)
            Dim ParametersSearchObject As New BookSpecialEventInfo
            ParametersSearchObject = GetEventHandler(BookSpecialEventInfo.eEventType.AlCrearDocumentoNuevo)

            If Not String.IsNullOrEmpty(NameOfFunction) Then
                xBook.BookEventHandlers.ExecuteHandler(Me, NameOfFunction, ParametersSearchObject.InParameters, ParametersSearchObject.OutParameters)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("FireNewDocumentCreating: {0}", ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Returns the handler's result, or True when no handler is configured. Unlike the other Fire
    ''' methods it has no Try block, so exceptions reach the caller.
    ''' </summary>
    Private Function FireBeforeSavingDocument() As Boolean

        Dim NameOfFunction As String = GetDelegateNameForEvent(BookSpecialEventInfo.eEventType.AlIntentarGuardarDocumento)
        Dim ParametersSearchObject As New BookSpecialEventInfo
        ParametersSearchObject = GetEventHandler(BookSpecialEventInfo.eEventType.AlIntentarGuardarDocumento)

        If Not String.IsNullOrEmpty(NameOfFunction) Then
            Return xBook.BookEventHandlers.ExecuteHandler(Me, NameOfFunction, ParametersSearchObject.InParameters, ParametersSearchObject.OutParameters)
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Empties the header and detail tables and the bound controls, and hides the edit indicator.
    ''' The Finally block advances progress even when clearing fails.
    ''' </summary>
    Private Sub ClearForm()

        SetProgramMessage("Limpiando Controles...")

        Try

            Try
                If Not m_BookDoc Is Nothing Then
                    With m_BookDoc
                        If Not .dtEnc Is Nothing Then
                            ' Rows are removed and AcceptChanges is called so each table reports
                            ' no pending changes afterward. Each table is skipped if it is
                            ' Nothing.
                            .dtEnc.Clear()
                            .dtEnc.AcceptChanges()
                        End If
                        If Not .dtDet Is Nothing Then
                            .dtDet.Clear()
                            .dtDet.AcceptChanges()
                        End If
                    End With
                End If

                If Not objDocumentUI Is Nothing Then objDocumentUI.ClearControls()
                picEdit.Visible = False

                ' Drops the form's reference to the notes form along with the cleared document.
                frmNotes = Nothing

            Catch ex As Exception
                MessageBox.Show("Error en la función EC110013.InitForm(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Finally
            PerformStep()
        End Try
    End Sub

#End Region

End Class
End Namespace
