' Provides a dialog that edits one additional-book tab record (AdditionalBook), linking a related
' book to a parent book, and saves it through CLS_IntegradorPestanasBAL. On first activation it
' loads the integrator configuration for the record's configuration id and fills the parent-field
' list from that configuration's book. It then binds the editors to the record. Picking a book in
' BookLookUpEdit reloads the numeric-field and view lists for that book. Saving validates the
' required editors, copies pending editor values into the record, persists it and closes with
' DialogResult OK.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports DevExpress.XtraEditors.Controls

Namespace eBook.Forms
Public Class xEBC840010
    ''' <summary>
    ''' Created during the first activation and used by the save handler, so saving depends on that
    ''' setup having reached it.
    ''' </summary>
    Private m_IntegratorTabBAL As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL
    ''' <summary>
    ''' Configuration loaded for AdditionalBook.IdConfiguracion; it is Nothing when GetEntityObject
    ''' finds none, which changes how the parent-field default is applied.
    ''' </summary>
    Private IntegradorConfigInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
#Region "Propiedades"

#Region "Propiedades Privadas"
    ''' <summary>
    ''' Record being edited; a caller may assign it before showing the form, otherwise activation
    ''' creates a new one.
    ''' </summary>
    Private m_AdditionalBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
    ''' <summary>
    ''' Only read when no AdditionalBook was supplied, to seed the IdConfiguracion of the new
    ''' record.
    ''' </summary>
    Private m_idConfiguracion As Integer
#End Region

#Region "Propiedades Públicas"
    Public Property AdditionalBook() As CLS_IntegradorPestanasInfo
        Get
            Return Me.m_AdditionalBook
        End Get
        Set(ByVal value As CLS_IntegradorPestanasInfo)
            Me.m_AdditionalBook = value
        End Set
    End Property

    Public Property idConfiguracion() As Integer
        Get
            Return Me.m_idConfiguracion
        End Get
        Set(ByVal value As Integer)
            Me.m_idConfiguracion = value
        End Set
    End Property

#End Region

#End Region

#Region "Eventos"
    ''' <summary>
    ''' Setup runs once: bStart is cleared before anything else, so later activations skip it. While
    ''' bEnableEvents is False the save handler ignores clicks.
    ''' </summary>
    Private Sub xCRMconfig3_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name

                Try
                    ' Added before the template fields, so "NUM_DOC" is the first choice in the
                    ' parent-field list.
                    CampoPadreRelacionalLookUpEdit.Properties.Items.Add("NUM_DOC")
                    Me.m_IntegratorTabBAL = New CLS_IntegradorPestanasBAL
                    Dim IntegratopConfigBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL

                    ' A record supplied by the caller keeps its own IdConfiguracion;
                    ' idConfiguracion is used only for a new record.
                    If Me.AdditionalBook Is Nothing Then
                        Me.AdditionalBook = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
                        Me.AdditionalBook.IdConfiguracion = idConfiguracion
                    End If
                    Me.IntegradorConfigInfo = IntegratopConfigBal.GetEntityObject(AdditionalBook.IdConfiguracion)
                    If Me.IntegradorConfigInfo IsNot Nothing Then
                        Me.CargarCamposBookPadreIntegrador(Me.IntegradorConfigInfo.BookId)
                        ' Defaults the record's parent field to "NUM_DOC" so the binding step
                        ' shows it. Without a configuration, the editor text is set directly
                        ' instead.
                        If Me.AdditionalBook.CampoPadreRelacional Is Nothing Then
                            Me.AdditionalBook.CampoPadreRelacional = "NUM_DOC"
                        End If
                    Else
                        CampoPadreRelacionalLookUpEdit.Text = "NUM_DOC"
                    End If
                    Me.SetProgramMessage("Obteniendo la información para los controles...")
                    ' Runs after the defaults above so the editors pick them up.
                    Me.BindControls()

                Catch ex As Exception
                    MessageBox.Show(String.Format("{0}: {1}", "xCRMconfig3_Activated", ex.Message))
                Finally
                    Me.SetProgramMessage()
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub SaveBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Validando los datos capturados...")
                If Me.FormIsValid Then
                    Me.SetProgramMessage("Entregando los valores de los controles...")
                    ' Must precede Save so the record holds what the user typed; if validation
                    ' fails, nothing is saved and the dialog stays open.
                    Me.EndCurrentEdit()
                    Me.SetProgramMessage("Guardando la información adicional...")
                    Me.m_IntegratorTabBAL.Save(Me.AdditionalBook)
                    MessageBox.Show("Book adicional configurado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Only reached when Save did not throw; any exception is shown and leaves the
                    ' form open for another attempt.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}: {1}", "SaveBarLargeButtonItem_ItemClick", ex.Message))
            Finally
                Me.SetProgramMessage()
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BookLookUpEdit_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BookLookUpEdit.EditValueChanged
        Try
            Me.SetProgramMessage("Obteniendo los campos numéricos del book...")
            ' Ignores a cleared, non-numeric or non-positive selection, so the field and view
            ' lists keep their previous data source.
            If Me.BookLookUpEdit.EditValue IsNot Nothing AndAlso IsNumeric(Me.BookLookUpEdit.EditValue) AndAlso CInt(Me.BookLookUpEdit.EditValue) > 0 Then
                Dim BooksBAL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim BookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = BooksBAL.GetBook(CInt(Me.BookLookUpEdit.EditValue))
                ' Only numeric fields from every section are offered as the relation field. In
                ' each help table, column 0 is the stored value and column 1 is the text shown.
                Dim FieldsHelpTable As DataTable = CLS_BasicHelps.GetFieldHelpTable(BookInfo.TemplateId, LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Mod_Enums.eSectionType.All, LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Numeric, False)
                If FieldsHelpTable IsNot Nothing Then
                    With Me.FieldsLookUpEdit.Properties
                        .DataSource = FieldsHelpTable
                        .DisplayMember = FieldsHelpTable.Columns(1).ColumnName
                        .ValueMember = FieldsHelpTable.Columns(0).ColumnName
                    End With
                End If
                ' Views belonging to the selected book, bound with the same value/display column
                ' convention.
                Dim ViewHelpTable As DataTable = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable(BookInfo.Id)
                With Me.ViewLookUpEdit.Properties
                    .DataSource = ViewHelpTable
                    .DisplayMember = ViewHelpTable.Columns(1).ColumnName
                    .ValueMember = ViewHelpTable.Columns(0).ColumnName
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", "EditValueChanged", ex.Message))
        Finally
            Me.SetProgramMessage()
        End Try
    End Sub
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Each binding is added once; the one-time activation guard prevents duplicate bindings on the
    ''' same property.
    ''' </summary>
    Private Sub BindControls()
        Try
            If Me.AdditionalBook IsNot Nothing Then
                Me.ViewLookUpEdit.DataBindings.Add("EditValue", Me.AdditionalBook, "ViewId")
                Me.BookLookUpEdit.DataBindings.Add("EditValue", Me.AdditionalBook, "BookId")
                Me.FieldsLookUpEdit.DataBindings.Add("EditValue", Me.AdditionalBook, "RelationFieldName")
                Me.PageNameTextEdit.DataBindings.Add("Text", Me.AdditionalBook, "PageName")
                Me.PageDecriptionTextEdit.DataBindings.Add("Text", Me.AdditionalBook, "PageDescription")
                ' RelationType is not data-bound: the enum's numeric value is used as the combo
                ' item index, and EndCurrentEdit converts the index back.
                Me.RelationTypeComboBoxEdit.SelectedIndex = Me.AdditionalBook.RelationType
                Me.OrderIndexSpinEdit.DataBindings.Add("EditValue", Me.AdditionalBook, "OrderIndex")
                ' Falls back to "NUM_DOC" when the stored parent field is Nothing, empty or
                ' whitespace.
                CampoPadreRelacionalLookUpEdit.Text = If(Not IsNothing(AdditionalBook.CampoPadreRelacional) AndAlso Not String.IsNullOrWhiteSpace(AdditionalBook.CampoPadreRelacional), AdditionalBook.CampoPadreRelacional, "NUM_DOC")

                ' The book list is attached after the EditValue binding, with column 0 as the book
                ' id and column 1 as the displayed text.
                Dim BookHelpTable As DataTable = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetSimpleHelpTable
                With Me.BookLookUpEdit.Properties
                    .DataSource = BookHelpTable
                    .DisplayMember = BookHelpTable.Columns(1).ColumnName
                    .ValueMember = BookHelpTable.Columns(0).ColumnName
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", "BindControls", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first missing value, showing a message and
    ''' focusing that editor. View, description and order index are optional. If an exception
    ''' occurs, the function ends without a Return and so yields False, which blocks the save.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            If Me.BookLookUpEdit.EditValue Is Nothing Then
                MessageBox.Show("Debe especificar el book a relacionar.")
                Me.BookLookUpEdit.Focus()
                Return False
            End If
            If Me.FieldsLookUpEdit.EditValue Is Nothing Then
                MessageBox.Show("Debe especificar el campo para relacionar el book.")
                Me.FieldsLookUpEdit.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(Me.PageNameTextEdit.Text) Then
                MessageBox.Show("Debe especificar el nombre de la pestaña a utilizar.")
                Me.PageNameTextEdit.Focus()
                Return False
            End If
            If Me.RelationTypeComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Debe especificar el tipo de relación a utilizar para este book.")
                Me.RelationTypeComboBoxEdit.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", "FormIsValid", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Commits each bound editor into AdditionalBook and copies the two unbound values by hand. For
    ''' example, combo index 1 becomes the eRelationType member whose value is 1.
    ''' </summary>
    Private Sub EndCurrentEdit()
        Try
            Me.BookLookUpEdit.DataBindings.Item("EditValue").BindingManagerBase.EndCurrentEdit()
            Me.ViewLookUpEdit.DataBindings.Item("EditValue").BindingManagerBase.EndCurrentEdit()
            Me.FieldsLookUpEdit.DataBindings.Item("EditValue").BindingManagerBase.EndCurrentEdit()
            Me.PageNameTextEdit.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
            Me.PageDecriptionTextEdit.DataBindings.Item("Text").BindingManagerBase.EndCurrentEdit()
            Me.AdditionalBook.RelationType = CType(Me.RelationTypeComboBoxEdit.SelectedIndex, LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo.eRelationType)
            Me.OrderIndexSpinEdit.DataBindings.Item("EditValue").BindingManagerBase.EndCurrentEdit()
            Me.AdditionalBook.CampoPadreRelacional = CampoPadreRelacionalLookUpEdit.Text

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", "EndCurrentEdit", ex.Message))
            ' Rethrows after the message so the save handler's Catch runs and Save is skipped.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Adds to the parent-field list the fields of the book's template whose SectionType is "E", in
    ''' tab-index order. Items already in the list, such as "NUM_DOC", are kept and the new fields
    ''' are appended after them.
    ''' </summary>
    Public Sub CargarCamposBookPadreIntegrador(ByVal BookId As Integer)
        Try
            Dim booksBal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim BookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = booksBal.GetBook(BookId)
            ' The template object is built from the book's TemplateId, and its Id is used to read
            ' the fields.
            Dim TemplateBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template(BookInfo.TemplateId)
            Dim ExternalFields As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(TemplateBal.Id))
            Dim BaseFieldsCol As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getBaseFields(TemplateBal.Fields)
            If ExternalFields IsNot Nothing Then
                For Each field As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In ExternalFields
                    If field.SectionType = "E" Then
                        CampoPadreRelacionalLookUpEdit.Properties.Items.Add(field.FieldName)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure empties the whole list, including the "NUM_DOC" entry added earlier,
            ' rather than leaving a partial list.
            CampoPadreRelacionalLookUpEdit.Properties.Items.Clear()
        End Try
    End Sub
#End Region

End Class
End Namespace
