' A WinForms dialog that edits one help definition record (CLS_TabEstInfo): a display name, a
' book, up to five fields chosen in order, and an optional filter. On first activation it copies
' the record into the editors, keeping each field value in both Text and Tag. Only Tag counts,
' because printable keystrokes are discarded and values arrive through the F4 or double-click
' lookups that fill it. A field's lookup needs the previous field's Tag, and field and filter
' lookups need a positive book id. Saving validates the form, rebuilds the record from the Tags
' and passes it to CLS_HELP.Save, while the shared bEnableEvents flag keeps guarded handlers from
' re-entering each other.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK

Namespace eBook.Forms
Public Class xEBA110012

    ''' <summary>
    ''' Backing store for Help; a caller sets it before showing the form to edit an existing record,
    ''' and when it is left Nothing both activation and save create a fresh record.
    ''' </summary>
    Dim m_Help As CLS_TabEstInfo
    Public Property Help() As CLS_TabEstInfo
        Get
            Return m_Help
        End Get
        Set(ByVal Value As CLS_TabEstInfo)
            m_Help = Value
        End Set
    End Property

    ''' <summary>
    ''' The form name has no field of its own; it lives in the caption of the bar status item.
    ''' </summary>
    Public Property FormName() As String
        Get
            Return FormNameBarStaticItem.Caption
        End Get
        Set(ByVal Value As String)
            FormNameBarStaticItem.Caption = Value
        End Set
    End Property

    ''' <summary>
    ''' Activated fires every time the form regains focus, so bStart limits loading to the first
    ''' time; bStart is cleared before the bEnableEvents check, so a first activation that arrives
    ''' while events are disabled skips loading and it is not retried.
    ''' </summary>
    Private Sub xEBA110012_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If bStart Then
            bStart = False
            If Not bEnableEvents Then Exit Sub
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                FormName = Me.Name

                ' An empty record is created so the With block below can read its members without
                ' a null check.
                If m_Help Is Nothing Then m_Help = New CLS_TabEstInfo

                With m_Help
                    ' Save writes Description as "AYUDA-" plus the name, so removing that text
                    ' shows the bare name, e.g. "AYUDA-Clientes" becomes "Clientes"; a non-empty
                    ' name is then locked, while a new record leaves it editable.
                    NameTextEdit.Text = Replace(.Description, "AYUDA-", "")
                    If NameTextEdit.Text.Trim <> "" Then
                        NameTextEdit.Properties.ReadOnly = True
                    End If

                    Dim oBook As New CLS_Book
                    ' The book id is resolved from the stored table name; with no table name Tag
                    ' stays Nothing and the name lookup on the next line is skipped.
                    If Not String.IsNullOrEmpty(.TableName) Then BookTextEdit.Tag = oBook.GetBookId(.TableName)
                    If BookTextEdit.Tag IsNot Nothing Then BookTextEdit.Text = oBook.GetBookName(BookTextEdit.Tag)

                    ' Text and Tag get the same value because Tag is what save stores and what the
                    ' ordered-lookup checks test, while Text is only what the user sees.
                    Field1TextEdit.Text = .Field1
                    Field1TextEdit.Tag = .Field1
                    Field2TextEdit.Text = .Field2
                    Field2TextEdit.Tag = .Field2
                    Field3TextEdit.Text = .Field3
                    Field3TextEdit.Tag = .Field3
                    Field4TextEdit.Text = .Field4
                    Field4TextEdit.Tag = .Field4
                    Field5TextEdit.Text = .Field5
                    Field5TextEdit.Tag = .Field5
                    ' The filter id goes into Tag for save, but GetFilterName reads the id from
                    ' m_Help, not from this Tag.
                    FilterTextEdit.Tag = .FilterId
                    FilterTextEdit.Text = GetFilterName()
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format("xEBA110012_Activated: {0}", ex.Message))
            Finally
                ' Runs even when loading throws, so the status message, cursor and event flag are
                ' always restored.
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


    Private Sub BookTextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookTextEdit.DoubleClick
        CLS_BasicHelps.BookHelp(sender)
    End Sub

    Private Sub Field1TextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Field1TextEdit.DoubleClick
        GetFieldHelp(sender)
    End Sub

    ''' <summary>
    ''' Field N's lookup opens only when field N-1 has a Tag, keeping the five fields filled in
    ''' order; the KeyDown handlers below repeat the same rule for F4.
    ''' </summary>
    Private Sub Field2TextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Field2TextEdit.DoubleClick
        If Field1TextEdit.Tag IsNot Nothing Then
            GetFieldHelp(sender)
        Else
            MessageBox.Show("Debe completar el primer campo.")
            Field1TextEdit.Focus()
        End If
    End Sub

    Private Sub Field3TextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Field3TextEdit.DoubleClick
        If Field2TextEdit.Tag IsNot Nothing Then
            GetFieldHelp(sender)
        Else
            MessageBox.Show("Debe completar el segundo campo.")
            Field2TextEdit.Focus()
        End If
    End Sub

    Private Sub Field4TextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Field4TextEdit.DoubleClick
        If Field3TextEdit.Tag IsNot Nothing Then
            GetFieldHelp(sender)
        Else
            MessageBox.Show("Debe completar el tercer campo.")
            Field3TextEdit.Focus()
        End If
    End Sub

    Private Sub Field5TextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Field5TextEdit.DoubleClick
        If Field4TextEdit.Tag IsNot Nothing Then
            GetFieldHelp(sender)
        Else
            MessageBox.Show("Debe completar el cuarto campo.")
            Field4TextEdit.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The double-click path is guarded by bEnableEvents, whereas the F4 path in
    ''' FilterTextEdit_KeyDown calls GetFilterHelp without that guard.
    ''' </summary>
    Private Sub FilterTextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterTextEdit.DoubleClick
        If Not bEnableEvents Then Exit Sub
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            GetFilterHelp(sender)
        Catch ex As Exception
            MessageBox.Show(String.Format("FilterTextEdit_DoubleClick: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' One handler shows the F4 hint for every lookup editor; the shared Leave handler clears it.
    ''' </summary>
    Private Sub BookTextEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookTextEdit.Enter, Field1TextEdit.Enter, Field2TextEdit.Enter, Field3TextEdit.Enter, Field4TextEdit.Enter, Field5TextEdit.Enter, FilterTextEdit.Enter
        SetProgramMessage("<F4> Para ayuda de este campo.")
    End Sub


    Private Sub BookTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BookTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            CLS_BasicHelps.BookHelp(BookTextEdit)
        End If
    End Sub

    Private Sub Field1TextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Field1TextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            GetFieldHelp(sender)
        End If
    End Sub

    Private Sub Field2TextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Field2TextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            If Field1TextEdit.Tag IsNot Nothing Then
                GetFieldHelp(sender)
            Else
                MessageBox.Show("Debe completar el primer campo.")
                Field1TextEdit.Focus()
            End If
        End If
    End Sub

    Private Sub Field3TextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Field3TextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            If Field2TextEdit.Tag IsNot Nothing Then
                GetFieldHelp(sender)
            Else
                MessageBox.Show("Debe completar el segundo campo.")
                Field2TextEdit.Focus()
            End If
        End If
    End Sub

    Private Sub Field4TextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Field4TextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            If Field3TextEdit.Tag IsNot Nothing Then
                GetFieldHelp(sender)
            Else
                MessageBox.Show("Debe completar el tercer campo.")
                Field3TextEdit.Focus()
            End If
        End If
    End Sub

    Private Sub Field5TextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Field5TextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            If Field4TextEdit.Tag IsNot Nothing Then
                GetFieldHelp(sender)
            Else
                MessageBox.Show("Debe completar el cuarto campo.")
                Field4TextEdit.Focus()
            End If
        End If
    End Sub

    Private Sub FilterTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilterTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            GetFilterHelp(sender)
        End If
    End Sub

    ''' <summary>
    ''' Control characters such as Backspace still pass, so the user can clear a value but cannot
    ''' type one.
    ''' </summary>
    Private Sub BookTextEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BookTextEdit.KeyPress, Field5TextEdit.KeyPress, Field4TextEdit.KeyPress, Field3TextEdit.KeyPress, Field2TextEdit.KeyPress, Field1TextEdit.KeyPress, FilterTextEdit.KeyPress
        ' funcion para evitar ingresos de campos no deseados
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' sender is an Object, so Text and Tag are resolved late at run time; an emptied editor loses
    ''' its Tag, which marks that field unset for validation, save and the next field's lookup,
    ''' though later fields keep their own Tags.
    ''' </summary>
    Private Sub BookTextEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookTextEdit.Leave, Field5TextEdit.Leave, Field4TextEdit.Leave, Field3TextEdit.Leave, Field2TextEdit.Leave, Field1TextEdit.Leave, FilterTextEdit.Leave
        SetProgramMessage("")
        If sender.Text.Trim = "" Then
            sender.Tag = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Validates first and only then overwrites the record, so a rejected form leaves m_Help
    ''' unchanged.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If FormisValid() Then
                If m_Help Is Nothing Then m_Help = New CLS_TabEstInfo
                With m_Help
                    ' The book is reloaded from its id to build the record, e.g. book id 7 gives
                    ' Code "AF4-7", and TableName is set to the header table so reopening can find
                    ' the book again through GetBookId.
                    Dim oBook As CLS_BookInfo = (New CLS_Book).GetBook(BookTextEdit.Tag)
                    .Code = "AF4-" & oBook.Id
                    ' The "AYUDA-" prefix added here is the one activation removes when loading
                    ' the name.
                    .Description = String.Format("AYUDA-{0}", NameTextEdit.Text)
                    .TableName = oBook.HeaderTableName
                    .Status = CLS_TabEstInfo.eStatus.Activo
                    ' Field1 needs no check because FormisValid refuses a missing Field1 Tag; each
                    ' Header takes the visible text, which GetFieldHelp set equal to the Tag.
                    .Field1 = Field1TextEdit.Tag
                    .Header1 = Field1TextEdit.Text

                    ' Unset optional fields are written as empty strings so values from an earlier
                    ' version of the record do not survive.
                    If Field2TextEdit.Tag IsNot Nothing Then
                        .Field2 = Field2TextEdit.Tag
                        .Header2 = Field2TextEdit.Text
                    Else
                        .Field2 = ""
                        .Header2 = ""
                    End If

                    If Field3TextEdit.Tag IsNot Nothing Then
                        .Field3 = Field3TextEdit.Tag
                        .Header3 = Field3TextEdit.Text
                    Else
                        .Field3 = ""
                        .Header3 = ""
                    End If

                    If Field4TextEdit.Tag IsNot Nothing Then
                        .Field4 = Field4TextEdit.Tag
                        .Header4 = Field4TextEdit.Text
                    Else
                        .Field4 = ""
                        .Header4 = ""
                    End If

                    If Field5TextEdit.Tag IsNot Nothing Then
                        .Field5 = Field5TextEdit.Tag
                        .Header5 = Field5TextEdit.Text
                    Else
                        .Field5 = ""
                        .Header5 = ""
                    End If

                    ' FilterId is assigned only for a positive numeric id. Otherwise the record
                    ' gets 0, meaning no filter.
                    If FilterTextEdit.Tag IsNot Nothing AndAlso IsNumeric(FilterTextEdit.Tag) AndAlso FilterTextEdit.Tag > 0 Then .FilterId = FilterTextEdit.Tag Else .FilterId = 0
                End With
                ' Save errors get their own handler showing the bare message; DialogResult becomes
                ' OK only when Save returns zero or more, which also closes the form when it was
                ' opened modally.
                Try
                    Dim oHelp As New CLS_HELP
                    If oHelp.Save(Help) >= 0 Then
                        DialogResult = System.Windows.Forms.DialogResult.OK
                        MessageBox.Show("Ayuda grabada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("SaveSimpleButton_Click: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Needs a positive numeric book id, then loads that book to pass its TemplateId to the field
    ''' lookup; afterwards the Tag the lookup left is copied into Text so the chosen field is shown.
    ''' </summary>
    Private Sub GetFieldHelp(ByVal sender As Object)
        Try
            If BookTextEdit.Tag IsNot Nothing AndAlso IsNumeric(BookTextEdit.Tag) AndAlso BookTextEdit.Tag > 0 Then
                Dim oBook As CLS_BookInfo = (New CLS_Book).GetBook(BookTextEdit.Tag)
                CLS_BasicHelps.FieldHelp(sender, oBook.TemplateId, "E", True)
                If sender.Tag IsNot Nothing Then sender.Text = sender.Tag
            Else
                MessageBox.Show("Primero debe elegir un book para la ayuda.")
                BookTextEdit.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EA110010.GetFieldHelp: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Unlike GetFieldHelp, this stays silent when no book is chosen; the Id check catches a book
    ''' id that no longer resolves to a book.
    ''' </summary>
    Private Sub GetFilterHelp(ByVal sender As DevExpress.XtraEditors.TextEdit)
        Try
            If BookTextEdit.Tag IsNot Nothing AndAlso IsNumeric(BookTextEdit.Tag) AndAlso BookTextEdit.Tag > 0 Then
                Dim oBook As CLS_BookInfo = (New CLS_Book).GetBook(BookTextEdit.Tag)
                If oBook.Id > 0 Then
                    CLS_BasicHelps.FilterHelp(sender, oBook.TemplateId, True, True, True)
                Else
                    MessageBox.Show("No fue posible encontrar la información el book.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetFilterHelp: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Checks name, then book, then first field, stopping at the first gap with a message and focus
    ''' on that editor; only the presence of each Tag is tested, not its value.
    ''' </summary>
    Private Function FormisValid() As Boolean
        Try
            If NameTextEdit.Text.Trim = "" Then
                MessageBox.Show("Debe elegir un nombre para la ayuda.")
                NameTextEdit.Focus()
                Return False
            ElseIf BookTextEdit.Tag Is Nothing Then
                MessageBox.Show("Debe elegir un book para la ayuda.")
                BookTextEdit.Focus()
                Return False
            ElseIf Field1TextEdit.Tag Is Nothing Then
                MessageBox.Show("Debe elegir al menos un campo para la ayuda.")
                Field1TextEdit.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            ' The error is logged and rethrown, so the save handler's outer Catch is what shows it
            ' to the user.
            Console.WriteLine(String.Format("EA110010.FormisValid: {0}", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds a CLS_TemplateFilters from the stored id to read its description; with no record, an
    ''' id of zero or less, or an error, the empty string is returned and the filter box stays
    ''' blank.
    ''' </summary>
    Private Function GetFilterName() As String
        Dim FilterName As String = ""
        Try
            If m_Help IsNot Nothing AndAlso m_Help.FilterId > 0 Then
                Dim oFilter As New CLS_TemplateFilters(m_Help.FilterId)
                Return oFilter.FilterDescription
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetFilterName: {0}", ex.Message))
        End Try

        Return FilterName
    End Function
End Class
End Namespace
