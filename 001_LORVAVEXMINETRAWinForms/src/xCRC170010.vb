' Edits a single CLS_CustomerAdditionalInfo record that links a book, one of that book's numeric
' fields and a tab page name and description. On first activation it makes sure a record exists
' and binds the controls to it. Choosing a book reloads the field list from that book's template.
' Saving validates the inputs, commits the bound values into the record, copies the relation type
' across by hand and hands the record to CLS_CustomerAdditionalBAL. The flags bStart and
' bEnableEvents restrict setup to a single run and stop a handler from starting again while one is
' already running.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects

Public Class xCRC170010

#Region " ATRIBUTOS "

    ''' <summary>
    ''' Backing field for AdditionalBook. The bindings write into this object directly, so a record
    ''' passed in by the caller is changed in place.
    ''' </summary>
    Private m_AdditionalBook As CLS_CustomerAdditionalInfo

#End Region

#Region " PROPIEDADES "

    Public Property AdditionalBook As CLS_CustomerAdditionalInfo
        Get
            Return m_AdditionalBook
        End Get
        Set(value As CLS_CustomerAdditionalInfo)
            m_AdditionalBook = value
        End Set
    End Property

#End Region

#Region " EVENTOS DEL FORMULARIO "

    Private Sub xCRC170010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus. bStart limits setup to the first
        ' time, because adding a second binding for the same control property throws.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Text = My.Resources.AssemblyName
                StatusMinetraXtraStatusBar.FormName = Name
                Try
                    ' If no record was supplied before showing the form, a blank one is created so
                    ' the bindings have a target.
                    If AdditionalBook Is Nothing Then
                        AdditionalBook = New CLS_CustomerAdditionalInfo
                    End If

                    SetProgramMessage("Obteniendo la información para los controles...")
                    BindControls()
                Catch ex As Exception
                    MessageBox.Show($"xCRC170010_Activated: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        Close()
    End Sub

    Private Sub SaveBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarLargeButtonItem.ItemClick
        ' Clearing bEnableEvents for the whole save keeps a second click from starting a second
        ' save before this one finishes.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Validando los datos capturados...")
                ' FormIsValid shows its own message and focuses the offending control, so a failed
                ' check simply ends the save.
                If FormIsValid() Then
                    SetProgramMessage("Entregando los valores de los controles...")
                    ' This must run before Save. It pushes pending control values into
                    ' AdditionalBook and sets RelationType, which has no binding.
                    EndCurrentEdit()

                    SetProgramMessage("Guardando la información adicional...")
                    CLS_CustomerAdditionalBAL.Save(AdditionalBook)

                    MessageBox.Show("Book adicional configurado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Setting OK before Close lets a caller using ShowDialog tell a saved record
                    ' from a cancelled one.
                    DialogResult = DialogResult.OK
                    Close()
                End If
            Catch ex As Exception
                MessageBox.Show($"SaveBarLargeButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BookLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles BookLookUpEdit.EditValueChanged
        Dim bookBAL As CLS_Book
        Dim bookInfo As CLS_BookInfo
        Dim bookFields As DataTable

        Try
            SetProgramMessage("Obteniendo los campos numéricos del book...")

            ' A null, non-numeric or non-positive book value, such as 0, leaves the current field
            ' list untouched.
            If BookLookUpEdit.EditValue IsNot Nothing AndAlso IsNumeric(BookLookUpEdit.EditValue) AndAlso CInt(BookLookUpEdit.EditValue) > 0 Then
                bookBAL = New CLS_Book
                bookInfo = bookBAL.GetBook(CInt(BookLookUpEdit.EditValue))

                ' Only number-type fields of the book's template are offered. Column 0 supplies
                ' the stored value and column 1 the shown text, the same layout the book list
                ' uses.
                bookFields = eBOOK.CLS_BasicHelps.GetFieldHelpTable(bookInfo.TemplateId, Mod_Enums.eSectionType.NoSectionType, CLS_Template_Fields.eFieldTypes.Number, False)
                If bookFields IsNot Nothing Then
                    With FieldsLookUpEdit.Properties
                        .DataSource = bookFields
                        .DisplayMember = bookFields.Columns(1).ColumnName
                        .ValueMember = bookFields.Columns(0).ColumnName
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"EditValueChanged: {ex.Message}")
        Finally
            SetProgramMessage("")
        End Try
    End Sub

#End Region

#Region " FUNCIONES PRIVADAS "

    Private Sub BindControls()
        Dim bookBAL As CLS_Book
        Dim bookTable As DataTable

        Try
            If AdditionalBook IsNot Nothing Then
                BookLookUpEdit.DataBindings.Add("EditValue", AdditionalBook, "BookId")
                FieldsLookUpEdit.DataBindings.Add("EditValue", AdditionalBook, "RelationFieldName")
                PageNameTextEdit.DataBindings.Add("Text", AdditionalBook, "PageName")
                PageDecriptionTextEdit.DataBindings.Add("Text", AdditionalBook, "PageDescription")

                ' The relation type is set by index instead of being bound, so the enum's numeric
                ' values must follow the combo's item order. EndCurrentEdit copies the index back.
                RelationTypeComboBoxEdit.SelectedIndex = AdditionalBook.RelationType

                bookBAL = New CLS_Book
                bookTable = bookBAL.GetSimpleHelpTable()
                With BookLookUpEdit.Properties
                    .DataSource = bookTable
                    .DisplayMember = bookTable.Columns(1).ColumnName
                    .ValueMember = bookTable.Columns(0).ColumnName

                End With
            End If
        Catch ex As Exception
            MessageBox.Show($"BindControls: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first missing value. The page description is
    ''' optional. If an exception is caught, the function ends without a Return and yields False, so
    ''' the save is skipped.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try

            If BookLookUpEdit.EditValue Is Nothing Then
                MessageBox.Show("Debe especificar el book a relacionar.")
                BookLookUpEdit.Focus()
                Return False
            ElseIf FieldsLookUpEdit.EditValue Is Nothing Then
                MessageBox.Show("Debe especificar el campo para relacionar el book.")
                FieldsLookUpEdit.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(PageNameTextEdit.Text) Then
                MessageBox.Show("Debe especificar el nombre de la pestaña a utilizar.")
                PageNameTextEdit.Focus()
                Return False
            ElseIf RelationTypeComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Debe especificar el tipo de relación a utilizar para este book.")
                RelationTypeComboBoxEdit.Focus()
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MessageBox.Show($"FormIsValid: {ex.Message}")
        End Try
    End Function

    Private Sub EndCurrentEdit()
        Try
            ' Each binding's manager commits its pending edit, writing the control value into the
            ' matching property of AdditionalBook.
            BookLookUpEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            FieldsLookUpEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            PageNameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            PageDecriptionTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

            ' SelectedIndex cannot be -1 here, because FormIsValid rejects that before this runs.
            AdditionalBook.RelationType = CType(RelationTypeComboBoxEdit.SelectedIndex, CLS_CustomerAdditionalInfo.eRelationType)

        Catch ex As Exception
            MessageBox.Show($"EndCurrentEdit: {ex.Message}")
        End Try
    End Sub

#End Region

End Class
