' This partial form class lets a user configure a data subset and see the result in a grid. The
' user picks a main source type in SourceTypeComboBoxEdit, where index 1 is treated as a book, 2
' as a view and 3 as a report, and an id that lands in SourceIdButtonEdit.Tag. An optional detail
' source follows the same pattern through SourceType2ComboBoxEdit and SourceId2ButtonEdit, linked
' to the main source by the Enc/Det relationship fields. LoadSubSetSource builds a fresh
' CLS_Subset around the grids of SubsetConfigXtraUserControl1. The shared SelectedSourceId records
' the last loaded id, so callers set it to 0 to force a reload. The bEnableEvents flag keeps the
' grid-selection handlers from running inside each other.
Imports DevExpress.XtraBars
Imports DevExpress.XtraVerticalGrid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports RelationsSourceType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType
Imports LORVAVEX.EVRERA

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.WinForms.eBook.EventArgsObjects


Namespace eBook.Forms
Partial Public Class xEBC580013

#Region "Variables CLS_SubSet"
#End Region

    ''' <summary>
    ''' Checks the code first, then the title, after trimming, so input made only of spaces counts
    ''' as empty. The first empty field shows a message, takes focus and returns False. If an
    ''' exception occurs, the message is shown and the function ends without a Return, so it yields
    ''' Boolean's default, False.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            If String.IsNullOrEmpty(CodeTextEdit.Text.Trim) Then
                MessageBox.Show("Debe indicar la Clave del subconjunto.")
                CodeTextEdit.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(TitleTextEdit.Text.Trim) Then
                MessageBox.Show("Debe indicar el nombre del subconjunto.")
                TitleTextEdit.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Gets a display name for the detail source: a book name through CLS_Book.GetBook, a view
    ''' description through CLS_View, or a report name through CLS_ReportBAL. The guard compares the
    ''' main SourceType with Nothing, which for an enum means 0, and it needs SourceIdDetail above
    ''' 0. If no case matches, or an exception is shown, the result is "".
    ''' </summary>
    Private Function GetSourceNameDetail() As String
        Dim sSourceName As String = ""
        Try
            If Me.m_Subset IsNot Nothing AndAlso m_Subset.SourceType <> Nothing AndAlso m_Subset.SourceIdDetail > 0 Then
                Select Case m_Subset.SourceTypeDetail
                    Case CLS_SubsetInfo.eSubSetSourceType.Documental
                        Dim Bm As New CLS_Book()
                        Dim Book As CLS_BookInfo = Bm.GetBook(m_Subset.SourceIdDetail)
                        sSourceName = Book.Name
                        Return sSourceName
                    Case CLS_SubsetInfo.eSubSetSourceType.ViewDocument
                        Dim View As New CLS_View(m_Subset.SourceIdDetail)
                        sSourceName = View.Description
                        Return sSourceName
                    Case CLS_SubsetInfo.eSubSetSourceType.ReportTable
                        Dim RBal As New CLS_ReportBAL()
                        sSourceName = RBal.GetReportName(m_Subset.SourceIdDetail)
                        Return sSourceName
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580013.GetSourceNameDetail: {0}", ex.Message))
        Finally

        End Try
        Return sSourceName
    End Function

    ''' <summary>
    ''' Looks up the button configuration keyed by program EC580013, section EC580013Funct and the
    ''' current subset id converted to a string.
    ''' </summary>
    Private Function ConfigurarElementoAEjecutarEnDobleClick() As Boolean
        Try
            Dim ButtonBm As New CLS_Button
            Dim ButtonInfo As CLS_ButtonInfo
            ButtonInfo = ButtonBm.GetEntityObject(CLS_ButtonInfo.eProgramName.EC580013.ToString(), CLS_ButtonInfo.eSectionProgramName.EC580013Funct.ToString(), CStr(Me.Subset.Id))
        Catch ex As Exception
            MessageBox.Show(String.Format("ConfigurarElementoAEjecutarEnDobleClick: {0}", ex.Message))
        End Try


    End Function

    ''' <summary>
    ''' Opens the lookup that matches the selected type, with SourceIdButtonEdit as the target, and
    ''' then loads the chosen source.
    ''' </summary>
    Private Sub GetSourceHelp()
        Try
            If Me.SourceTypeComboBoxEdit.SelectedIndex > 0 Then
                ' The previous id is kept so that a filter is cleared only when the lookup
                ' actually changed the source. Convert.ToString makes Nothing and "" compare
                ' equal, and it makes 5 and "5" compare equal too.
                Dim oldSourceId As Object = Me.SourceIdButtonEdit.Tag
                Select Case SourceTypeComboBoxEdit.SelectedIndex
                    Case 1
                        CLS_BasicHelps.BookHelp(Me.SourceIdButtonEdit)
                    Case 2
                        CLS_BasicHelps.ViewHelp(Me.SourceIdButtonEdit)
                    Case 3
                        CLS_BasicHelps.ReportHelp(Me.SourceIdButtonEdit)
                End Select
                ' A filter belongs to the template of the old source, so it is reset to Tag 0 and
                ' empty text.
                If Convert.ToString(oldSourceId) <> Convert.ToString(Me.SourceIdButtonEdit.Tag) Then
                    Me.FilterButtonEdit.Tag = 0
                    Me.FilterButtonEdit.Text = ""
                End If
                ' CInt turns a Nothing tag into 0. LoadSubSetSource does nothing when the id
                ' equals SelectedSourceId, so keeping the same source does not reload the grid.
                LoadSubSetSource(Me.SourceTypeComboBoxEdit.SelectedIndex,
                                 CInt(Me.SourceIdButtonEdit.Tag))
            Else
                ' Index 0 is treated as "no type chosen".
                MessageBox.Show("Debe seleccionar primero el tipo de fuente para el subconjunto.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetSourceHelp: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Filters are chosen per template. A book contributes its TemplateId, while for a view the id
    ''' itself is the template. A report (index 3) leaves the method without a message.
    ''' </summary>
    Private Sub GetFilterHelp()
        Try

            If Me.SourceTypeComboBoxEdit.SelectedIndex > 0 Then

                ' IsNumeric runs before CInt, and AndAlso short-circuits, so a non-numeric tag
                ' shows the prompt instead of throwing.
                If Me.SourceIdButtonEdit.Tag IsNot Nothing AndAlso
                    IsNumeric(Me.SourceIdButtonEdit.Tag) AndAlso
                    CInt(Me.SourceIdButtonEdit.Tag) > 0 Then
                    Dim TemplateId As Integer
                    Select Case SourceTypeComboBoxEdit.SelectedIndex
                        Case 1
                            Dim Bm As New CLS_Book
                            Dim Book As CLS_BookInfo = Bm.GetBook(CInt(Me.SourceIdButtonEdit.Tag))
                            TemplateId = Book.TemplateId
                        Case 2
                            TemplateId = CInt(Me.SourceIdButtonEdit.Tag)
                        Case Else
                            Exit Sub
                    End Select
                    ' TemplateId is narrowed to Int16. With VB's default overflow checking, an id
                    ' above 32767 throws, and the outer handler shows the error. Using disposes
                    ' the modal dialog.
                    Using FiltersSelectionForm As New xEBC440013
                        With FiltersSelectionForm
                            .AllowVariableFilters = True
                            .Template = CType(TemplateId, System.Int16)
                            .ShowSelectionPanel = True
                            ' Only OK together with a non-null selection replaces the filter.
                            ' Cancelling keeps the previous filter id and text.
                            If .ShowDialog = DialogResult.OK Then
                                If .SelectedFilter IsNot Nothing Then
                                    Me.FilterButtonEdit.Tag = .SelectedFilter.FilterId
                                    Me.FilterButtonEdit.Text = .SelectedFilter.FilterDescription
                                End If
                            End If
                        End With
                    End Using
                Else
                    MessageBox.Show("Debe primero seleccionar un origen de datos.")
                    Me.SourceIdButtonEdit.Focus()
                    Exit Sub
                End If
            Else
                MessageBox.Show("Debe seleccionar un tipo de fuente de datos diferente.")
                Me.SourceTypeComboBoxEdit.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetFilterHelp: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 of the help table is used as the id and column 1 as the description, so the table
    ''' needs at least two columns. Unlike the other help methods, this one writes errors to the
    ''' console and rethrows them, so the caller must handle them.
    ''' </summary>
    Private Sub GetEmailTemplateHelp()
        Try
            Dim EmailTemplateBM As New CLS_EmailTemplate()
            Dim EmailTemplateTable As System.Data.DataTable = EmailTemplateBM.GetSimpleHelpTable()
            If EmailTemplateTable IsNot Nothing AndAlso EmailTemplateTable.Rows.Count > 0 Then
                Dim rowAyuda As System.Data.DataRow = Funciones.ayudaF4x_(EmailTemplateTable, "", "Ayuda de Plantillas de Correo", EmailTemplateTable.Columns(0).ColumnName, "Id", EmailTemplateTable.Columns(1).ColumnName, "Descripción", "", "", "", "")
                ' A Nothing row leaves the editor's tag and text unchanged.
                If rowAyuda IsNot Nothing Then
                    Me.EmailTemplateButtonEdit.Tag = rowAyuda(EmailTemplateTable.Columns(0).ColumnName)
                    Me.EmailTemplateButtonEdit.Text = rowAyuda(EmailTemplateTable.Columns(1).ColumnName).ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("EC580010.GetEmailTemplateHelp: {0}", ex.Message))
            Throw ex
        End Try

    End Sub

#Region "Habilitar / Deabilitar Opciones"
    ''' <summary>
    ''' Filtering, new/edit/delete, grid editing, email and read-only are enabled only for index 1
    ''' or 2. Excel, multiselection, preview and the signature cycle are enabled for every index,
    ''' including reports and 0. The group is then made visible.
    ''' </summary>
    Private Sub EnableOptionGroup()
        Try
            Me.FilterButtonEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                          Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.AllowNewCheckEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                           Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.AllowEditCheckEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                            Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.AllowDeleteCheckEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                              Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.AllowEditOnGridCheckEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                                  Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.DisplayExcelButtonCheckEdit.Enabled = True
            Me.AllowMultiselectionCheckEdit.Enabled = True
            Me.DisplayPreviewButtonCheckEdit.Enabled = True
            Me.DisplayEmailButtonCheckEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                                     Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.EmailTemplateButtonEdit.Enabled = Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse
                                                     Me.SourceTypeComboBoxEdit.SelectedIndex = 2
            Me.CicloDeFirmasButtonEdit.Enabled = True
            Me.ReadOnlyCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.OptionsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Catch ex As Exception
            MessageBox.Show(String.Format("EnableOptionGroup: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Only hides the group and leaves every Enabled state as it was. EnableOptionGroup must run
    ''' again to show the group.
    ''' </summary>
    Private Sub DisableOptionGroup()
        Try
            Me.OptionsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Catch ex As Exception
            MessageBox.Show(String.Format("DisableOptionGroup: {0}", ex.Message))
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Copies CheckEditDetalle into Subset.SourceDetail, which LoadSubSetSource reads to decide
    ''' whether to build the detail grid. The same check shows or hides the secondary group and the
    ''' main relationship field. Exceptions are swallowed without a message.
    ''' </summary>
    Private Sub ValidarUsoDetalles()
        Try
            If Me.CheckEditDetalle.Checked Then
                Me.SecundarioLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.LayoutControlIteCampoRelacionPrin.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.Subset.SourceDetail = True
            Else
                Me.SecundarioLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.LayoutControlIteCampoRelacionPrin.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.Subset.SourceDetail = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the detail type and id straight into Subset and does not reload the grid. The reload
    ''' happens later, through the Det relationship handlers.
    ''' </summary>
    Private Sub GetSourceHelpDetail()
        Try
            If Me.SourceType2ComboBoxEdit.SelectedIndex > 0 Then
                Select Case SourceType2ComboBoxEdit.SelectedIndex
                    Case 1
                        CLS_BasicHelps.BookHelp(Me.SourceId2ButtonEdit)
                    Case 2
                        CLS_BasicHelps.ViewHelp(Me.SourceId2ButtonEdit)
                    Case 3
                        CLS_BasicHelps.ReportHelp(Me.SourceId2ButtonEdit)
                End Select

                ' Casting the combo index to the enum relies on the enum values lining up with the
                ' combo positions. A Nothing tag becomes id 0 through CInt.
                Subset.SourceTypeDetail = CType(Me.SourceType2ComboBoxEdit.SelectedIndex, CLS_SubsetInfo.eSubSetSourceType)
                Subset.SourceIdDetail = CInt(Me.SourceId2ButtonEdit.Tag)

            Else
                MessageBox.Show("Debe seleccionar primero el tipo de fuente para el subconjunto.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetSourceHelp: {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Sender is the relationship text editor, reached late-bound. After the field lookup, the
    ''' editor's Tag is copied into its Text so that the editor shows the chosen field.
    ''' </summary>
    Private Sub GetFieldHelpPrincipal(sender As Object)
        Try

            If Me.SourceIdButtonEdit.Tag IsNot Nothing AndAlso
                IsNumeric(Me.SourceIdButtonEdit.Tag) AndAlso
                CInt(Me.SourceIdButtonEdit.Tag) > 0 Then

                Dim TemplateId As Integer = CInt(Me.SourceIdButtonEdit.Tag)
                If Me.SourceTypeComboBoxEdit.SelectedIndex = 1 Then
                    TemplateId = New CLS_Book().GetBook(TemplateId).TemplateId
                End If
                ' For a book the template comes from the book whose id is in SourceIdButtonEdit.Tag;
                ' for a view the id itself is the template. "E" and
                ' True are passed to CLS_BasicHelps.FieldHelp as they stand.
                CLS_BasicHelps.FieldHelp(sender, TemplateId, "E", True)


                If (sender.Tag IsNot Nothing) Then
                    sender.Text = sender.Tag
                End If


            Else
                MessageBox.Show("Primero debe elegir un book para la ayuda.")
                Me.SourceIdButtonEdit.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC580013.GetFieldHelpPrincipal: {0}", ex.Message))

        End Try
    End Sub

    ''' <summary>
    ''' Same as the main version, but it reads the detail source controls. When the id is not valid
    ''' it focuses the type combo rather than the id editor.
    ''' </summary>
    Private Sub GetFieldHelpDetail(sender As Object)
        Try

            If Me.SourceId2ButtonEdit.Tag IsNot Nothing AndAlso
                IsNumeric(Me.SourceId2ButtonEdit.Tag) AndAlso
                CInt(Me.SourceId2ButtonEdit.Tag) > 0 Then

                Dim TemplateId As Integer = CInt(Me.SourceId2ButtonEdit.Tag)
                If Me.SourceType2ComboBoxEdit.SelectedIndex = 1 Then
                    TemplateId = New CLS_Book().GetBook(TemplateId).TemplateId
                End If
                ' The field help reads the template of the book whose id is in
                ' SourceId2ButtonEdit.Tag, or for a view the id itself as the template. An id of 0
                ' or a non-numeric id gets the prompt instead.
                CLS_BasicHelps.FieldHelp(sender, TemplateId, "E", True)

                If (sender.Tag IsNot Nothing) Then
                    sender.Text = sender.Tag
                End If

            Else
                MessageBox.Show("Primero debe elegir un book para la ayuda.")
                Me.SourceType2ComboBoxEdit.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC580013.GetFieldHelpDetail: {0}", ex.Message))

        End Try
    End Sub

#Region "Causan Double click"
    ''' <summary>
    ''' Field help exists only for index 1 or 2. Index 0 also gets the message about reports.
    ''' </summary>
    Private Sub TextEditCampoRelacionEnc_DoubleClick(sender As Object, e As EventArgs) Handles TextEditCampoRelacionEnc.DoubleClick
        If Me.SourceTypeComboBoxEdit.SelectedIndex = 1 _
            Or Me.SourceTypeComboBoxEdit.SelectedIndex = 2 Then
            GetFieldHelpPrincipal(sender)

        Else
            MessageBox.Show("Ayuda no Disponible con Reportes.")
        End If
    End Sub

    Private Sub TextEditCampoRelacionDet_DoubleClick(sender As Object, e As EventArgs) Handles TextEditCampoRelacionDet.DoubleClick
        If Me.SourceType2ComboBoxEdit.SelectedIndex = 1 _
            Or Me.SourceType2ComboBoxEdit.SelectedIndex = 2 Then
            GetFieldHelpDetail(sender)
        Else
            MessageBox.Show("Ayuda no Disponible con Reportes.")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A single click also opens the field help. It then records the chosen field as
    ''' RelationShipFieldEnc, which the Det click needs before it will reload.
    ''' </summary>
    Private Sub TextEditCampoRelacionEnc_Click(sender As Object, e As EventArgs) Handles TextEditCampoRelacionEnc.Click
        If Me.SourceTypeComboBoxEdit.SelectedIndex = 1 _
            Or Me.SourceTypeComboBoxEdit.SelectedIndex = 2 Then
            GetFieldHelpPrincipal(sender)
            If sender.Tag IsNot Nothing Then
                Subset.RelationShipFieldEnc = sender.Tag.ToString
            End If
        Else
            MessageBox.Show("Ayuda no Disponible con Reportes.")
        End If
    End Sub

    ''' <summary>
    ''' The reload runs only when both relationship fields are set. SelectedSourceId is reset to 0
    ''' to get past the same-id check in LoadSubSetSource, so the grid is rebuilt with the detail
    ''' relation even though the main source has not changed.
    ''' </summary>
    Private Sub TextEditCampoRelacionDet_Click(sender As Object, e As EventArgs) Handles TextEditCampoRelacionDet.Click
        If Me.SourceType2ComboBoxEdit.SelectedIndex = 1 _
            Or Me.SourceType2ComboBoxEdit.SelectedIndex = 2 Then
            GetFieldHelpDetail(sender)
            If (sender.Tag IsNot Nothing AndAlso Subset.RelationShipFieldEnc IsNot Nothing) Then
                SelectedSourceId = 0
                Subset.RelationShipFieldDet = sender.Tag.ToString
                LoadSubSetSource(CInt(Subset.SourceType), Subset.SourceId)
            End If
        Else
            MessageBox.Show("Ayuda no Disponible con Reportes.")
        End If
    End Sub

    ''' <summary>
    ''' Wires a new CLS_Subset to the filter bar and to both grid views. It then builds the column
    ''' style and the static filters, then the detail style and detail data when SourceDetail is
    ''' set, and last the main data. SelectedSourceId is updated only after every step succeeds, so
    ''' a failure leaves it unchanged and the next call retries.
    ''' </summary>
    Private Sub LoadSubSetSource(ByVal TypeSource As Integer,
                                 ByVal SourceId As Integer)
        Try

            SetProgramMessage("Cargando datos para el Subconjunto...")

            ' For example, if SelectedSourceId is 12 and SourceId is 12, nothing runs. Callers set
            ' SelectedSourceId to 0 first to force a rebuild.
            If SourceId <> SelectedSourceId Then

                m_Subset.SourceType = CType(TypeSource, CLS_SubsetInfo.eSubSetSourceType)
                m_Subset.SourceId = SourceId

                'INICIALIZA OBJETO WinForms - CLS_SubSet
                SubsetWinForms = New CLS_Subset
                SubsetWinForms.FilterBar = Me.SubsetConfigXtraUserControl1.FilterBar
                SubsetWinForms.Subset = m_Subset
                ' Each call replaces the previous CLS_Subset, so no grid state from the earlier
                ' source is reused.
                SubsetWinForms.SubsetGridView =
                    Me.SubsetConfigXtraUserControl1.SubsetGridView
                SubsetWinForms.TempGridCheckMarksSelection = Nothing
                SubsetWinForms.FilterParameters = Nothing
                SubsetWinForms.SearchBarButtonItem = Nothing
                ' The subset's own Id is used as the session id.
                SubsetWinForms.SessionId = m_Subset.Id
                SubsetWinForms.SubsetGridViewDet =
                    Me.SubsetConfigXtraUserControl1.DetSubSetGridView

                SetProgramMessage("Creando la configuración de columnas...")

                SubsetWinForms.CreateGridStyle()

                SetProgramMessage("Cargando filtros estáticos...")

                SubsetWinForms.LoadStaticFilters()

                If (Me.Subset.SourceDetail) Then
                    SubsetWinForms.CreateGridStyleDetail()
                    SubsetWinForms.LoadDataSourceDetail()
                End If

                SubsetWinForms.LoadDataSource()
                SelectedSourceId = SourceId
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("LoadOLAPCubeSource: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' bEnableEvents is cleared before the work and restored in Finally. Selection events raised
    ''' while the property grid fills, for example during DoEvents, therefore return at once. An
    ''' error still restores the flag and the cursor.
    ''' </summary>
    Private Sub SubsetConfigXtraUserControl1_SelectedGrid(sender As Object, e As EventArgs) Handles SubsetConfigXtraUserControl1.SelectedGrid
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            Try
                ' The whole grid view becomes the object edited in the property grid.
                Me.FieldPropertyGridControl.SelectedObject = Me.SubsetConfigXtraUserControl1.SubsetGridView
                Me.FieldPropertyGridControl.RetrieveFields()
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception
                MessageBox.Show(String.Format("SubsetConfigXtraUserControl1_SelectedGrid: {0}", ex.Message))
            End Try
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same guard as SelectedGrid, but the property grid edits the column carried in the event
    ''' args.
    ''' </summary>
    Private Sub SubsetConfigXtraUserControl1_SelectedHeaderChanged(sender As Object, e As CLS_SelectedHeaderChangedEventArgs) Handles SubsetConfigXtraUserControl1.SelectedHeaderChanged
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            Try
                Me.FieldPropertyGridControl.SelectedObject = e.ColumnGrid
                Me.FieldPropertyGridControl.RetrieveFields()
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception
                MessageBox.Show(String.Format("SubsetConfigXtraUserControl1_SelectedHeaderChanged: {0}", ex.Message))
            End Try
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the editor stores the trimmed typed text, so a manual entry overrides the help, and
    ''' an empty editor stores "".
    ''' </summary>
    Private Sub TextEditCampoRelacionEnc_Leave(sender As Object, e As EventArgs) Handles TextEditCampoRelacionEnc.Leave
        Subset.RelationShipFieldEnc = Me.TextEditCampoRelacionEnc.Text.Trim
    End Sub

    ''' <summary>
    ''' Stores the trimmed detail relationship field. Field help is not offered for a report, so for
    ''' a report detail source (index 3) leaving this field is what forces the reload, with
    ''' SelectedSourceId reset to 0.
    ''' </summary>
    Private Sub TextEditCampoRelacionDet_Leave(sender As Object, e As EventArgs) Handles TextEditCampoRelacionDet.Leave
        Subset.RelationShipFieldDet = Me.TextEditCampoRelacionDet.Text.Trim

        If (Me.SourceType2ComboBoxEdit.SelectedIndex = 3) Then ' Es reporte !!!! 
            SelectedSourceId = 0
            LoadSubSetSource(CInt(Me.Subset.SourceType), Me.Subset.SourceId)
        End If
    End Sub
End Class
End Namespace
