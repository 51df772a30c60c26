' Lets the user define one field relation for an integrator page: a parent field taken from the
' header section of the configuration's book, and a related field offered according to the page's
' type. Load makes sure a relation object exists, binds both lookups' EditValue to its
' ParentFieldName and FieldName, then fills the parent list. Each parent change reloads the
' related-field list from either the page's book template or its report variables, leaving out
' names already used in the page's FieldsRelations. Accept commits pending edits and validates
' that both values are set; only then does it close with OK, and the caller reads the filled
' relation back through IntegratorPageRelation_Info.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation


Namespace eBOOK.Forms
Public Class xEBD560020

#Region " Propiedades publicas "

    ''' <summary>
    ''' Must be set before the form loads; its BookName selects the book whose header fields become
    ''' parent candidates.
    ''' </summary>
    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info
    ''' <summary>
    ''' Read on every parent change: PageType picks the loader, BookName or ReportKey picks the
    ''' source, and FieldsRelations lists names to exclude.
    ''' </summary>
    Public Property IntegratorPageInfo As CLS_IntegratorPage_Info
    ''' <summary>
    ''' Binding target for both lookups; on OK it holds the chosen ParentFieldName and FieldName.
    ''' </summary>
    Public Property IntegratorPageRelation_Info As CLS_IntegratorPage_Info.CLS_FieldRelation_Info

#End Region

#Region " Eventos "

    Private Sub xEBD560020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bEnableEvents guards against re-entry: it is cleared while the handler runs and restored
        ' in Finally even when an error occurs.
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.FormNameBarStaticItem.Caption = Me.Name
            If IntegratorPageRelation_Info Is Nothing Then
                ' Created when the caller passes none, so the bindings added next always have a
                ' target object.
                Me.IntegratorPageRelation_Info = New CLS_IntegratorPage_Info.CLS_FieldRelation_Info()
            End If
            BindControls()
        Catch ex As Exception
            MessageBox.Show($"xEBD560020_Load: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub AceptarSimpleButton_Click(sender As Object, e As EventArgs) Handles AceptarSimpleButton.Click
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Moving focus to the ribbon ends editing in the lookups, so their values reach the
            ' bound object before validation.
            RibbonControl.Focus()
            ' When validation fails, DialogResult stays unset and the dialog remains open.
            If FormIsValid() Then Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show($"AceptarSimpleButton_Click: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    Private Sub ParentFieldNameLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles ParentFieldNameLookUpEdit.EditValueChanged
        ' Any other page type leaves the related-field list as it was.
        Select Case IntegratorPageInfo.PageType
            Case CLS_IntegratorPage_Info.ePageType.BOOK
                CargarCamposRelacionalesBook()
            Case CLS_IntegratorPage_Info.ePageType.REPORT
                CargarCamposRelacionalesReporte()
        End Select
    End Sub

    Private Sub CancelarSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelarSimpleButton.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

#End Region

#Region " Metodos privados "

    ''' <summary>
    ''' Each failed check focuses the offending editor and throws only to reach the shared message
    ''' box. The first failure wins, so the parent is checked before the related field.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            'Validar el campo padre
            If ParentFieldNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(ParentFieldNameLookUpEdit.EditValue.ToString()) Then
                ParentFieldNameLookUpEdit.Focus()
                Throw New Exception("Debe seleccionar un campo padre.")
            End If
            'Validar el campo relacional
            If FieldNameLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(FieldNameLookUpEdit.EditValue.ToString()) Then
                FieldNameLookUpEdit.Focus()
                Throw New Exception("Debe seleccionar un campo relacional.")
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function

    Private Sub BindControls()
        ' The bindings are added once per load; adding a second binding for EditValue on the same
        ' control would raise an error.
        Me.ParentFieldNameLookUpEdit.DataBindings.Add("EditValue", Me.IntegratorPageRelation_Info, "ParentFieldName")
        Me.FieldNameLookUpEdit.DataBindings.Add("EditValue", Me.IntegratorPageRelation_Info, "FieldName")
        CargarCamposPadre()
    End Sub
    Public Sub CargarCamposPadre()
        Try
            Dim _Book As New CLS_Book
            ' Parent candidates come from the configuration's book, while related candidates later
            ' come from the page's book.
            Dim _BookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = _Book.GetBook(Me.IntegratorConfigInfo.BookName)
            Dim _Template As New CoreFoundation.eBook.BusinessLayer.CLS_Template(_BookInfo.TemplateId)
            Dim _BookFields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(_Template.Id))
            Dim _TemplateFields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getBaseFields(_Template.Fields)
            Dim _FixedFields As CLS_Template_Field_Collection = _Book.GetFixedFields("E")
            If _BookFields Is Nothing Then Exit Sub
            Dim _lstFields = New List(Of CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)
            ' The first fixed field of section E heads the list. If none exists, the indexer
            ' throws and the Catch empties the lookup.
            _lstFields.Add(_FixedFields(0))
            'Agrego las secciones de tipo encabezado
            For Each _Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In _BookFields
                ' Only header-section fields are added, in the tab-index order produced by
                ' SortFieldsByTabIndex.
                If _Field.SectionType = "E" Then _lstFields.Add(_Field)
            Next
            With Me.ParentFieldNameLookUpEdit.Properties
                .DisplayMember = "FieldName"
                .ValueMember = "FieldName"
                .DataSource = _lstFields
            End With
        Catch ex As Exception
            ' Clearing the data source avoids leaving a stale parent list after a failed load.
            Me.ParentFieldNameLookUpEdit.Properties.DataSource = Nothing
            MessageBox.Show($"CargarCamposPadre: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Public Sub CargarCamposRelacionalesBook()
        Try
            ' The selected item is the CLS_Template_Fields object from the parent list. Nothing
            ' means there is no selection, which clears the related list.
            Dim _ParentField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = CType(Me.ParentFieldNameLookUpEdit.GetSelectedDataRow(), CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)
            If _ParentField Is Nothing Then
                Me.FieldNameLookUpEdit.Properties.DataSource = Nothing
                Return
            End If
            ' The column bindings are switched to suit the help DataTable; the report loader sets
            ' other names on the same two columns.
            Me.FieldNameLookUpEdit.Properties.Columns(0).FieldName = "fieldname"
            Me.FieldNameLookUpEdit.Properties.Columns(1).FieldName = "fielddescription"
            Dim _FieldType As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes
            ' Maps the parent's type text to the enum used to filter help fields. For example,
            ' "FECHA" yields Fecha, and any unlisted text leaves the enum's default value.
            Select Case _ParentField.FieldType
                Case "TEXTO"
                    _FieldType = CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Carateres
                Case "NUMERO"
                    _FieldType = CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Numero
                Case "FECHA"
                    _FieldType = CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Fecha
                Case "CLAVE"
                    _FieldType = CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Clave
            End Select
            Dim m_Book As New CLS_Book
            Dim _Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = m_Book.GetBook(Me.IntegratorPageInfo.BookName)
            If _Book IsNot Nothing Then
                Dim _HelpBasic As DataTable = CLS_BasicHelps.GetFieldHelpTable(_Book.TemplateId, CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType.Encabezado, _FieldType, False)
                'Buscar los encabezados que no han sido utilizados en el libro de integración
                Dim _NewHelpFields As DataTable = Nothing
                ' If the help table is empty or FieldsRelations is Nothing, _NewHelpFields stays
                ' Nothing and the lookup keeps its previous source.
                If _HelpBasic IsNot Nothing AndAlso _HelpBasic.Rows.Count > 0 AndAlso Me.IntegratorPageInfo.FieldsRelations IsNot Nothing Then
                    ' Clone copies only the schema; ImportRow then adds each unused row to it.
                    _NewHelpFields = _HelpBasic.Clone()
                    For Each ixHelpRow As DataRow In _HelpBasic.Rows
                        ' Names match after trimming and ignoring case, so an existing " cliente "
                        ' relation hides a row named "CLIENTE". A blank name on either side never
                        ' matches, so such rows are kept.
                        Dim _AlreadyExists = Me.IntegratorPageInfo.FieldsRelations.Find(Function(x) Not String.IsNullOrWhiteSpace(ixHelpRow("FieldName").ToString()) AndAlso
                                                                                                    Not String.IsNullOrWhiteSpace(x.FieldName) AndAlso
                                                                                                      x.FieldName.Trim().Equals(ixHelpRow("FieldName").ToString().Trim(), StringComparison.OrdinalIgnoreCase))
                        If _AlreadyExists Is Nothing Then
                            _NewHelpFields.ImportRow(ixHelpRow)
                        End If
                    Next
                End If
                If _NewHelpFields IsNot Nothing Then
                    With Me.FieldNameLookUpEdit.Properties
                        .DataSource = _NewHelpFields
                        ' Column 1 is shown to the user and column 0 is stored as the value.
                        .DisplayMember = _HelpBasic.Columns(1).ColumnName
                        .ValueMember = _HelpBasic.Columns(0).ColumnName
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"CargarCamposRelacionalesBook: {ex.Message}")
        End Try
    End Sub
    Public Sub CargarCamposRelacionalesReporte()
        Try
            Dim _ParentField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = CType(Me.ParentFieldNameLookUpEdit.GetSelectedDataRow(), CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)
            If _ParentField Is Nothing Then
                Me.FieldNameLookUpEdit.Properties.DataSource = Nothing
                Return
            End If
            Me.FieldNameLookUpEdit.Properties.Columns(0).FieldName = "FilterName"
            Me.FieldNameLookUpEdit.Properties.Columns(1).FieldName = "FilterPrompt"
            'Cargar los parametros del reporte
            Dim _ReportBal As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
            ' Report variables are fetched by the id resolved from ReportKey, not by the key
            ' itself.
            Dim _ReportId As Integer = _ReportBal.GetId(Me.IntegratorPageInfo.ReportKey)
            Dim _ReportVariables As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) = _ReportBal.GetReportVariables(_ReportId)
            Dim _HelpFields As New List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
            ' When FieldsRelations is Nothing or there are no variables, _HelpFields stays empty,
            ' and for a valid report id the lookup then shows no candidates.
            If _ReportVariables IsNot Nothing AndAlso _ReportVariables.Count > 0 AndAlso Me.IntegratorPageInfo.FieldsRelations IsNot Nothing Then
                'Buscar los encabezados que no han sido utilizados en el libro de integración
                For Each _ReportVariable As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo In _ReportVariables
                    ' Uses the same rule as the book loader, applied to FilterName: trimmed,
                    ' case-insensitive, and blank names never match.
                    Dim _AlreadyExists = Me.IntegratorPageInfo.FieldsRelations.Find(Function(x) Not String.IsNullOrWhiteSpace(x.FieldName) AndAlso
                                                                                                  Not String.IsNullOrWhiteSpace(_ReportVariable.FilterName) AndAlso
                                                                                                      x.FieldName.Trim().Equals(_ReportVariable.FilterName.Trim(), StringComparison.OrdinalIgnoreCase))
                    If _AlreadyExists Is Nothing Then
                        _HelpFields.Add(_ReportVariable)
                    End If
                Next
            End If
            ' A non-positive id leaves the previous related list in place.
            If _ReportId > 0 Then
                If _HelpFields IsNot Nothing Then
                    With Me.FieldNameLookUpEdit.Properties
                        .DataSource = _HelpFields
                        ' FilterName is both shown and stored, so the relation's FieldName
                        ' receives the report's filter name.
                        .DisplayMember = "FilterName"
                        .ValueMember = "FilterName"
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"CargarCamposRelacionalesReporte: {ex.Message}")
        End Try
    End Sub
#End Region

End Class
End Namespace
