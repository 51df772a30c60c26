' A file-attachment field for an eBook document form, built on a DevExpress ButtonEdit that takes
' the place of the base control's text box once a field definition with a positive Id is loaded.
' The user picks a local file with the edit button or F8, and its path goes into the editor text,
' which BindTable ties to a column of the document table. F9 and F10 fetch the stored file by book
' Id, "E", m_idEnc and field name through CLS_FileFieldAttachmentBAL, then open a temporary copy
' or save it where the user chooses. Each handler clears the shared bContinua flag while it works
' and sets it again in Finally, so a handler that fires during that work does nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook
Public Class CTRL_FILE
    Inherits CTRL_BASE

    ''' <summary>
    ''' The getter falls back to FileButtonEdit only while m_Editor is unset; the setter replaces
    ''' FileButtonEdit but leaves m_Editor as it is.
    ''' </summary>
    Public Overrides Property Editor As Object
        Get
            If m_Editor Is Nothing Then m_Editor = FileButtonEdit
            Return m_Editor
        End Get
        Set(value As Object)
            FileButtonEdit = CType(value, DevExpress.XtraEditors.ButtonEdit)
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes go through m_Editor, so it must already be set, either by the Editor getter
    ''' or by CTRL_BASE_Load, before this property is used.
    ''' </summary>
    Public Overrides Property EditValue As Object
        Get
            Return m_Editor.EditValue
        End Get
        Set(value As Object)
            m_Editor.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' Raised by CheckforUploadedFile to give the host a hint line for the F9/F10 keys.
    ''' </summary>
    Public Event My_TextMessaging(Sender As Object, ByVal e As PROCNASA.EventArguments.CLS_MessageEventArgs)

    Public Sub New(Field As CLS_Template_Fields _
                 , DocumentUI As CLS_Book_Document)
        ' The document goes to the base constructor, and the field definition is stored only after
        ' InitializeComponent has created FileButtonEdit.
        MyBase.New(DocumentUI)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        m_objField = Field

    End Sub

    Private m_HasAttachedFile As Boolean
    ''' <summary>
    ''' SelectFile sets this to True once a chosen file passes the length and size checks; nothing
    ''' else in this class changes it.
    ''' </summary>
    Public Property HasAttachedFile As Boolean
        Get
            Return m_HasAttachedFile
        End Get
        Set(value As Boolean)
            m_HasAttachedFile = value
        End Set
    End Property

    ''' <summary>
    ''' Public entry point that runs the same load logic as the Load event handler.
    ''' </summary>
    Public Overrides Sub CtrlBaseLoad()
        CTRL_BASE_Load(Me, New System.EventArgs)
    End Sub

    Protected Overrides Sub CTRL_BASE_Load(sender As Object, e As System.EventArgs)

        MyBase.CTRL_BASE_Load(sender, e)

        If m_objField IsNot Nothing Then
            ' Field settings are applied only for a saved definition (Id > 0); otherwise the base
            ' layout stays and m_Editor is left unset.
            If m_objField.Id > 0 Then
                With m_objField
                    FileButtonEdit.Properties.ReadOnly = .Read_Only
                    ' The button edit takes the text box's place, and the text box is then
                    ' disabled and hidden.
                    FileButtonEdit.Location = txtField.Location
                    FileButtonEdit.Properties.MaxLength = .Length
                    FileButtonEdit.Properties.ReadOnly = .Read_Only
                    FileButtonEdit.TabStop = Not .Read_Only
                    FileButtonEdit.TabIndex = .TabIndex
                    FileButtonEdit.Width = .Width
                    'Ocultar para pruebas y demos
                    txtField.Enabled = False
                    txtField.Visible = False

                    ' The comment picture sits 1 pixel to the right of the editor, and the
                    ' control's width adds 5 pixels of slack; for example, label 120, editor 200
                    ' and picture 16 give 341.
                    PicComment.Location = New Point(FileButtonEdit.Location.X + FileButtonEdit.Width + 1, FileButtonEdit.Location.Y)
                    Me.Width = lblFieldDescription.Width + FileButtonEdit.Width + PicComment.Width + 5
                    Me.Height = FileButtonEdit.Height + 2
                    m_Editor = FileButtonEdit
                End With
            End If
        End If

    End Sub

#Region "Custom Fields Events"

    Private Sub FileButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FileButtonEdit.ButtonClick

        ' Skips the work when another guarded handler is already running; the Finally block always
        ' restores the flag.
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                Call SelectFile()

            Catch ex As Exception
                MessageBox.Show(String.Format("FileButtonEdit_ButtonClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try

        End If

    End Sub

    Private Sub FileButtonEdit_Enter(sender As Object, e As EventArgs) Handles FileButtonEdit.Enter

        ' The base Enter logic runs first, outside the guard, before checking for a stored file.
        MyBase.txtField_Enter(sender, e)

        If bContinua Then

            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                CheckforUploadedFile()

            Catch ex As Exception
                MessageBox.Show(String.Format("Error en la función txtField_Enter({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Also handles FileButtonEdit.KeyDown: F8 picks a file, F9 opens the stored copy, F10 saves it
    ''' elsewhere, and other keys only get the base handling.
    ''' </summary>
    Protected Overrides Sub txtField_KeyDown(sender As Object, e As KeyEventArgs) Handles FileButtonEdit.KeyDown

        MyBase.txtField_KeyDown(sender, e)

        If bContinua Then

            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If e.KeyCode = Keys.F8 Then
                    SelectFile()
                ElseIf e.KeyCode = Keys.F9 Then
                    OpenFile()
                ElseIf e.KeyCode = Keys.F10 Then
                    DownloadFile()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Field_KeyDown: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try

        End If
    End Sub


#End Region

    Private Sub SetFieldConfig(id As Integer)
        Try
            If m_objField Is Nothing Then
                ' Builds the definition from the "ARCHIVO" template only when none was given and
                ' id is positive.
                If id > 0 Then m_objField = New CLS_Template_Fields("ARCHIVO", id)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función CTRL_TEXTO.setFieldConfig({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Overrides Sub BindTable(ByVal dtDocument As DataTable)
        Try
            If dtDocument IsNot Nothing Then
                If m_objField IsNot Nothing Then

                    With m_objField
                        ' Binds the editor's Text to the column named by FieldName, so a path
                        ' written by SelectFile flows into the document row.
                        FileButtonEdit.DataBindings.Add("Text", dtDocument, .FieldName)
                    End With

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("CTRL_FILE.BindTable: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SelectFile()
        Dim fileSize As System.IO.FileStream
        Dim strInitalPAth As String = Application.StartupPath
        Dim opd As New OpenFileDialog

        Try
            If m_objField IsNot Nothing Then
                With opd
                    .Multiselect = False
                    .Title = "Seleccione archivo"
                    .RestoreDirectory = True
                    ' The dialog result is not checked; on cancel FileName is empty, and the Trim
                    ' test below skips everything.
                    .ShowDialog()
                    If .FileName IsNot Nothing Then
                        If .FileName.Trim <> "" Then
                            ' The full path must fit the field length; for example, with Length
                            ' 100, a 120-character path is refused.
                            If m_objField.Length >= .FileName.Length Then

                                fileSize = New System.IO.FileStream(.FileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)

                                ' The stream is opened only to read its length; files of 10485760
                                ' bytes or more are refused with a notice.
                                If fileSize.Length < 10485760 Then
                                    m_Editor.Text = .FileName
                                    m_HasAttachedFile = True
                                Else
                                    MessageBox.Show("Cada archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If

                                fileSize.Close()
                            Else
                                MessageBox.Show("Se excedió el número máximo de caracteres perimitidos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                    .RestoreDirectory = True
                End With
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_FILE.SelectFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            opd.Dispose()
        End Try
    End Sub

    Private Sub OpenFile()
        Dim temppath As String = ""
        Dim sFileName As String
        Dim psi As ProcessStartInfo
        Dim proceso As New Process

        Try
            Dim FieldFile As New CLS_FileFieldAttachmentBAL

            ' An empty or missing stored name means there is nothing to open.
            Dim filename As String = FieldFile.GetFileName(m_Book.Id, "E", m_idEnc, m_objField.FieldName)

            If Not String.IsNullOrEmpty(filename) Then
                temppath = Application.StartupPath & "\MINETRATEMP\"

                Dim dirInfo As New IO.DirectoryInfo(temppath)

                If Not dirInfo.Exists Then dirInfo.Create()

                ' A 14-digit yyyyMMddHHmmss prefix is joined straight to the stored file's name,
                ' so opens in different seconds write separate temporary copies.
                sFileName = Format(Now, "yyyyMMddHHmmss")

                Dim openFilePath As String = temppath & sFileName & IO.Path.GetFileName(filename)

                Try
                    Dim FileByte As Byte() = FieldFile.GetFileData(m_Book.Id, "E", m_idEnc, m_objField.FieldName)

                    If FileByte IsNot Nothing Then
                        ' The bytes are written before the process starts, so the process is given
                        ' an existing file path.
                        CLS_FileAccess.WriteFile(openFilePath, FileByte)

                        psi = New ProcessStartInfo(openFilePath)
                        psi.WorkingDirectory = temppath

                        proceso.StartInfo = psi
                        proceso.Start()

                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función OpenFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub DownloadFile()
        Dim tempArchivo As String = ""
        Dim dialog As New SaveFileDialog
        Dim mExtension() As Char
        Dim AllName() As Char
        Dim iExtension As Integer = 0

        Try
            Dim FieldFile As New CLS_FileFieldAttachmentBAL

            ' Only the file name part of the stored name is kept, and it becomes the default name
            ' in the save dialog.
            Dim filename As String = FieldFile.GetFileName(m_Book.Id, "E", m_idEnc, m_objField.FieldName)

            If Not String.IsNullOrEmpty(filename) Then
                filename = IO.Path.GetFileName(filename)

                mExtension = New Char() {}
                AllName = CType(filename, Char())
                ' With "report.pdf", LastIndexOf gives 6, and Mid (1-based) from position 7 yields
                ' "pdf"; a name with no dot (-1) or a leading dot (0) gets an empty default
                ' extension.
                iExtension = filename.LastIndexOf(".")

                If iExtension > 0 Then
                    mExtension = Mid(filename, iExtension + 1).ToCharArray()
                End If

                With dialog
                    .AddExtension = True
                    .Title = "Guardar como"
                    .FileName = New String(AllName)
                    .DefaultExt = New String(mExtension)
                    .Filter = "(*.*)|*.*"

                    ' Any result other than Cancel proceeds, and the data is fetched from the
                    ' store only after a target is chosen.
                    If .ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then

                        Dim outFileName As String = dialog.FileName

                        Try

                            Dim FileByte As Byte() = FieldFile.GetFileData(m_Book.Id, "E", m_idEnc, m_objField.FieldName)

                            If FileByte IsNot Nothing Then
                                CLS_FileAccess.WriteFile(outFileName, FileByte)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                    End If

                End With
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función DownloadFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            dialog.Dispose()
        End Try

    End Sub

    Private Sub CheckforUploadedFile()
        Try
            If m_objField IsNot Nothing Then
                ' Both the book Id and m_idEnc must be positive, so an unsaved record never
                ' queries the attachment store.
                If m_Book.Id > 0 AndAlso m_idEnc > 0 Then

                    Dim FieldFile As New CLS_FileFieldAttachmentBAL

                    Dim filename As String = FieldFile.GetFileName(m_Book.Id, "E", m_idEnc, m_objField.FieldName)

                    If Not String.IsNullOrEmpty(filename) Then
                        RaiseEvent My_TextMessaging(Me, New PROCNASA.EventArguments.CLS_MessageEventArgs("<F9>/<F10> Para abrir/descargar el archivo."))
                    End If

                End If
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_FILE.checkforUploadedFile({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
