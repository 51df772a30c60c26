' A numeric field control for eBook documents that chooses its editor (the text box, or a color
' picker when the field uses color), sets the display format on load, filters typed keys and can
' open a linked book in a capture form. Each handler clears the inherited bContinua flag while it
' works and restores it in Finally, so an event that fires during that work is skipped. When the
' field has a help (HelpId > 0), the numeric key is kept in txtField.Tag and SetHelpDescription
' looks up the matching text to show in txtField.Text. Otherwise the value is typed directly into
' txtField.Text. InitDefaultValue and SetDocumentNumber both end by calling SetHelpDescription.
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace eBook
''' <summary>
''' Control utilizado para los campos de tipo NUMERO
''' </summary>
''' <remarks></remarks>
Public Class CTRL_NUMERO
    Inherits CTRL_BASE

#Region "Propiedades"
    ''' <summary>
    ''' Set only by the Id property and the id-based constructor; the load logic checks
    ''' m_objField.Id, not this value.
    ''' </summary>
    Private m_FieldId As Integer
    ''' <summary>
    ''' Capture form reused across link clicks; it is kept only while its dialog last returned OK,
    ''' and ClearControl drops the reference.
    ''' </summary>
    Private m_frmCaptura As xEBC110014

    ''' <summary>
    ''' Retorna o establece el id del control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As Integer
        Get
            Return m_FieldId
        End Get
        Set(ByVal Value As Integer)
            m_FieldId = Value
        End Set
    End Property

    ''' <summary>
    ''' Retorna o establece un formulario
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LinkForm() As xEBC110014
        Get
            Return m_frmCaptura
        End Get
        Set(ByVal value As xEBC110014)
            m_frmCaptura = value
        End Set
    End Property

    ''' <summary>
    ''' Retorna o establece el editor del control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Property Editor() As Object
        Get
            ' Falls back to the text box when no editor was assigned, so the color picker is used
            ' only if UseColor switched it in the constructor or on load.
            If m_Editor Is Nothing Then
                m_Editor = txtField
            End If

            Return m_Editor
        End Get
        Set(ByVal Value As Object)
            m_Editor = Value
        End Set
    End Property

    ''' <summary>
    ''' Retorna o establece el valor asignado al control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property EditValue() As Object
        Get
            ' Resolved at run time on Object, so this works for whichever editor is current,
            ' either the text box or the color picker.
            Return Editor.EditValue
        End Get
        Set(ByVal Value As Object)
            Editor.EditValue = Value
        End Set
    End Property

#End Region

#Region "Procedimientos"
    ''' <summary>
    ''' Inicializador del control
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal Id As Integer, ByVal DocumentUI As CLS_Book_Document)
        ' Llamada necesaria para Diseñador de Windows Forms.
        MyBase.New(DocumentUI)
        InitializeComponent()
        ' This constructor stores only the id and does not assign m_objField here.
        m_FieldId = Id
    End Sub

    ''' <summary>
    ''' Inicializador del control
    ''' </summary>
    ''' <param name="Field">Objeto de definición del campo para el control</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        ' Llamada necesaria para Diseñador de Windows Forms.
        MyBase.New(DocumentUI)
        InitializeComponent()

        m_objField = Field
        ' Switching the editor in the constructor lets EditValue read the color picker even before
        ' Load runs.
        If m_objField.UseColor Then Editor = CustomColorPickEdit
    End Sub

    ''' <summary>
    ''' Carga de contenidos del control
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub CtrlBaseLoad()
        ' Lets a container run the same load logic that the Load event runs.
        CTRL_NUMERO_Load(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Carga de contenidos del control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CTRL_NUMERO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Base load runs first, then this block only if no other guarded handler is in progress.
        CTRL_BASE_Load(sender, e)
        If bContinua Then
            Try
                'Inicio Bloqueo
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                ' Field definitions without a positive Id skip all formatting and visibility
                ' setup.
                If m_objField IsNot Nothing AndAlso m_objField.Id > 0 Then
                    With m_objField
                        ' Formato de captura
                        If Not String.IsNullOrEmpty(.DisplayFormat) Then
                            ' The numeric format is applied only when a format string exists;
                            ' otherwise the editor keeps its default display.
                            txtField.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                            txtField.Properties.DisplayFormat.FormatString = .DisplayFormat
                        End If

                        'Es un link a otro libro
                        If .LinkToBook > 0 Then
                            ' Link mode hides the text box and description label and shows the
                            ' link captioned with the field description; the value still lives in
                            ' the hidden text box.
                            lnkNumero.Text = .Description
                            lnkNumero.Visible = True
                            lblFieldDescription.Visible = False
                            txtField.Visible = False
                        Else
                            lnkNumero.Visible = False
                        End If
                        ' Checked after the link case, so a field with both a link and color ends
                        ' up showing both the link and the color picker.
                        If m_objField.UseColor Then
                            Me.Editor = CustomColorPickEdit
                            CustomColorPickEdit.Visible = True
                            txtField.Visible = False
                        Else
                            CustomColorPickEdit.Visible = False
                        End If

                        ' A help field shows its looked-up description as soon as it loads.
                        If .HelpId > 0 Then SetHelpDescription()
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CTRL_NUMERO_Load: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                'Fin Bloqueo
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Permite la captura de números
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub txtField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtField.KeyPress
        If bContinua Then
            Try
                'Inicio Bloqueo
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                ' The empty branch means help fields accept any key. Otherwise '5', '.' and '-'
                ' pass (digit or punctuation), Backspace passes as a control char, and 'a' or '+'
                ' (a symbol) are rejected by setting Handled.
                If m_objField IsNot Nothing AndAlso m_objField.HelpId > 0 Then
                Else
                    If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsPunctuation(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("txtField_KeyPress: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                'Fin Bloqueo
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Visualiza el libro referenciado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lnkNumero_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNumero.LinkClicked
        Dim sTableName As String = ""

        If bContinua Then

            Try
                'Inicio Bloqueo
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If m_objField IsNot Nothing AndAlso m_objField.LinkToBook > 0 Then

                    Dim objHelp As New CoreFoundation.eBook.BusinessLayer.CLS_HELP
                    ' LinkToBook is used as a help id whose table name is then mapped to a book
                    ' id; a zero or missing id at either step silently does nothing.
                    Dim objHelpInfo As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = objHelp.GetHelp(m_objField.LinkToBook)

                    Dim intBookId As Integer

                    If objHelpInfo.Id > 0 AndAlso Not String.IsNullOrEmpty(objHelpInfo.TableName) Then
                        sTableName = objHelpInfo.TableName
                        intBookId = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBookId(sTableName)

                        If intBookId > 0 Then
                            ' An existing form is shown again as it is, so book, template and
                            ' document number are set only when it is first created.
                            If m_frmCaptura Is Nothing Then
                                m_frmCaptura = New xEBC110014
                                With m_frmCaptura
                                    .BookParent = m_Book.Id
                                    .BookId = intBookId

                                    If m_objField.View > 0 Then
                                        .TemplateId = m_objField.View
                                    End If

                                    ' A positive integer in the text wins, e.g. " 42 " gives 42;
                                    ' an empty, non-numeric or zero text falls back to a positive
                                    ' numeric Tag on the clicked link.
                                    If Not txtField.Text.Trim() = "" AndAlso IsNumeric(txtField.Text.Trim()) AndAlso CInt(txtField.Text.Trim()) > 0 Then
                                        .DocumentNumber = CInt(txtField.Text.Trim())
                                    Else
                                        Dim label As LinkLabel = TryCast(sender, LinkLabel)
                                        If label IsNot Nothing AndAlso label.Tag IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(label.Tag.ToString()) AndAlso IsNumeric(label.Tag) AndAlso Convert.ToInt32(label.Tag) > 0 Then
                                            .DocumentNumber = label.Tag
                                        End If
                                    End If
                                    .WindowState = FormWindowState.Normal
                                End With
                            End If
                            m_frmCaptura.ShowDialog()

                            ' A form closed without OK is disposed, so the next click builds a
                            ' fresh one; an OK form is kept for reuse.
                            If m_frmCaptura.DialogResult <> DialogResult.OK Then
                                m_frmCaptura.Dispose()
                                m_frmCaptura = Nothing
                            End If
                        End If

                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CTRL_NUMERO.lnkNumero_LinkClicked: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                'Fin Bloqueo
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Limpia los contenidos del control
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ClearControl()
        MyBase.ClearControl()
        Try
            m_frmCaptura = Nothing
            ' Dropping the form reference makes the next link click create a new capture form.
            txtField.Text = ""
            ' Setting Tag to 0 keeps it numeric, so a later SetHelpDescription still passes its
            ' numeric check and queries key 0.
            txtField.Tag = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_NUMERO.ClearControl: {0}", ex.Message))
        End Try
    End Sub

    Public Overrides Sub SetDocumentNumber(ByVal num_doc As Integer, ByVal cve_enc As Integer)
        ' After the base class updates the document, the help description is refreshed for the
        ' current Tag.
        MyBase.SetDocumentNumber(num_doc, cve_enc)
        SetHelpDescription()
    End Sub

    ''' <summary>
    ''' Asigna el valor NUMERO o descripción para el tipo CVE y LCVE
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SetHelpDescription()
        Try
            If m_objField IsNot Nothing Then
                With m_objField
                    ' Requires a help id, a help definition with a positive Id, and a numeric Tag.
                    ' IIf evaluates both arguments, so both the connection-string lookup and the
                    ' plain lookup of Help run.
                    If .HelpId > 0 AndAlso IIf(Not String.IsNullOrWhiteSpace(ConnectionString), .Help(ConnectionString).Id, .Help.Id) > 0 AndAlso (txtField.Tag IsNot Nothing AndAlso IsNumeric(txtField.Tag)) Then
                        Dim tbValores As DataTable = Nothing

                        If Not String.IsNullOrWhiteSpace(ConnectionString) Then
                            Dim objHelp As New CoreFoundation.eBook.BusinessLayer.CLS_HELP() With {.ConnectionString = ConnectionString}
                            ' The filter is built from the Tag, e.g. Tag 7 gives "num_doc = 7";
                            ' the connection-string variant is used whenever ConnectionString is
                            ' not blank.
                            tbValores = objHelp.GetHelpTable(.Help(ConnectionString), String.Format("num_doc = {0}", txtField.Tag))
                        Else
                            Dim objHelp As New CoreFoundation.eBook.BusinessLayer.CLS_HELP
                            tbValores = objHelp.GetHelpTable(.Help, String.Format("num_doc = {0}", txtField.Tag))
                        End If

                        If Not tbValores Is Nothing AndAlso tbValores.Rows.Count > 0 Then
                            ' Only the first matching row is used, and its column name is taken
                            ' from Help.Field1 in both branches; no match leaves the text
                            ' unchanged.
                            txtField.Text = tbValores.Rows(0).Item(.Help.Field1).ToString.Trim()
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inicializa los valores por default del campo
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitDefaultValue(ByVal ParameterValues As Collections.Hashtable)
        Try
            ' Clearing the Tag first keeps a stale key from a previous document from being looked
            ' up again.
            txtField.Tag = Nothing
            If m_objField IsNot Nothing Then
                With m_objField
                    If .HelpId > 0 Then
                        txtField.Tag = .DefaultValue
                        If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                            Dim oValue As Object = GetParameterValue(ParameterValues)
                            ' A parameter value overrides the field default; Trim is called at run
                            ' time, so the value is expected to be a string.
                            If oValue IsNot Nothing Then txtField.Tag = oValue.Trim
                        End If
                        SetHelpDescription()
                    Else
                        ' Fields without help put the default straight into the visible text,
                        ' again overridden by a matching parameter value.
                        txtField.Text = .DefaultValue
                        If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                            Dim oValue As Object = GetParameterValue(ParameterValues)
                            If oValue IsNot Nothing Then txtField.Text = oValue.Trim
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función CTRL_BASE.InitDefaultValue: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Color picker that exposes its color as an ARGB integer, so a numeric field can store a
    ''' color.
    ''' </summary>
    Public Class CLS_CustomColorPickEdit
        Inherits DevExpress.XtraEditors.ColorPickEdit

        Public Property CustomColorValue As Object
            Get

                Try
                    ' For example, white gives -1, because ToArgb packs alpha 255 into the sign
                    ' bit of the integer.
                    Return Me.Color.ToArgb
                Catch ex As Exception
                    Return 0
                End Try

            End Get
            Set(value As Object)
                Try

                    ' An integer such as -1 restores white. Nothing converts to 0 and gives
                    ' transparent black, and a value that CInt cannot convert falls back to white.
                    Me.Color = Drawing.Color.FromArgb(CInt(value))

                Catch ex As Exception
                    Me.Color = Drawing.Color.White
                End Try

            End Set
        End Property

    End Class

#End Region

End Class
End Namespace
