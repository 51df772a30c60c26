' A DevExpress-based text field for eBook documents that also acts as a file-attachment slot. F8
' picks a local file and puts its path in the text box, F9 copies the stored attachment to a temp
' folder and launches it, and F10 saves that attachment where the user chooses. The field
' definition is either passed in or loaded by id through setFieldConfig. Every attachment lookup
' uses the book id, the "E" marker, m_idEnc and the field's FieldName. Entering the field checks
' for a stored attachment and raises My_TextMessaging with a key hint; the Enter, KeyDown and
' KeyPress handlers share the bContinua flag so their work does not nest.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports LORVAVEX.EVRERA.EventArguments
Imports System.IO
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
Public Class CTRL_TEXTO

#Region "   Events"
    ''' <summary>
    ''' Carries hint text to the host; CheckforUploadedFile raises it when the field already has a
    ''' stored attachment.
    ''' </summary>
    Public Event My_TextMessaging(ByVal Sender As Object, ByVal e As CLS_MessageEventArgs)
#End Region

#Region "   NEW"
    ''' <summary>
    ''' Uses a field definition supplied by the caller, so setFieldConfig never loads one for this
    ''' instance.
    ''' </summary>
    Public Sub New(ByVal Field As MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        InitializeComponent()
        Me.m_objField = Field
    End Sub

    ''' <summary>
    ''' Loads the field definition by id; with id 0 or less m_objField stays Nothing, and most
    ''' members then skip their work.
    ''' </summary>
    Public Sub New(ByVal Id As Integer, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        InitializeComponent()
        Me.setFieldConfig(Id)
    End Sub
#End Region

    ''' <summary>
    ''' Set only by SelectFile after a file passes the length and size checks; nothing in this class
    ''' clears it.
    ''' </summary>
    Private m_HasAttachedFile As Boolean

    ''' <summary>
    ''' Goes through setFieldConfig, which loads only while no field definition exists, so setting
    ''' Id again after a load has no effect.
    ''' </summary>
    Public WriteOnly Property Id() As Integer
        Set(ByVal value As Integer)
            setFieldConfig(value)
        End Set
    End Property

    Public ReadOnly Property HasAttachedFile() As Boolean
        Get
            Return m_HasAttachedFile
        End Get
    End Property

    ''' <summary>
    ''' Defaults lazily to txtField; a replacement set here must expose EditValue, because EditValue
    ''' calls it late-bound.
    ''' </summary>
    Public Overrides Property Editor() As Object
        Get
            If m_Editor Is Nothing Then
                m_Editor = txtField
            End If

            Return m_Editor
        End Get
        Set(ByVal value As Object)
            m_Editor = value
        End Set
    End Property

    Public Overrides Property EditValue() As Object
        Get
            Return Editor.EditValue
        End Get
        Set(ByVal value As Object)
            Editor.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the base CTRL_BASE_Load handler directly, with this control as sender and an empty
    ''' EventArgs.
    ''' </summary>
    Public Overrides Sub CtrlBaseLoad()
        CTRL_BASE_Load(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' The base handler runs first; the attachment check then runs only when no other guarded
    ''' handler is active.
    ''' </summary>
    Protected Overrides Sub txtField_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.txtField_Enter(sender, e)
        If bContinua Then
            Try
                ' Clearing bContinua blocks nested guarded handlers, and the Finally block
                ' restores it even when the check throws.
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

    Protected Overrides Sub txtField_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.txtField_KeyDown(sender, e)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                ' Other keys fall through without action, but they still briefly show the wait
                ' cursor.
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

    Protected Sub txtField_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Try

        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_TEXTO.txtField_Leave: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Protected Overrides Sub txtField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                ' For fields marked Multiple, every printable character is swallowed so the value
                ' cannot be typed; control keys such as Backspace still reach the editor.
                If Not Field Is Nothing AndAlso Field.Multiple Then
                    If Not Char.IsControl(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en la función txtField_KeyPress({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub setFieldConfig(id As Integer)
        Try
            ' Loads only once: an existing definition, from the constructor or an earlier call, is
            ' kept, and a non-positive id loads nothing.
            If m_objField Is Nothing Then
                If id > 0 Then
                    m_objField = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields("TEXTO", id)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función CTRL_TEXTO.setFieldConfig({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub CheckforUploadedFile()
        Try
            ' Needs a field definition, a saved book (Id > 0) and a positive m_idEnc; otherwise no
            ' lookup is made and no hint is raised.
            If (Not m_objField Is Nothing) AndAlso m_Book.Id > 0 AndAlso m_idEnc > 0 Then
                Dim objFile As New CLS_FileFieldAttachmentBAL()
                Dim strFileName = objFile.GetFileName(m_Book.Id, "E", m_idEnc, m_objField.FieldName)
                ' Only the stored name is fetched here; the file bytes are read later, by OpenFile
                ' or DownloadFile.
                If Not String.IsNullOrEmpty(strFileName) Then
                    RaiseEvent My_TextMessaging(Me, New CLS_MessageEventArgs("<F9>/<F10> Para abrir/descargar el archivo."))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función CTRL_TEXTO.checkforUploadedFile({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only records the chosen path in txtField and sets m_HasAttachedFile; this method reads no
    ''' file data into the store.
    ''' </summary>
    Private Sub SelectFile()

        Dim strCurrentPath As String = Application.StartupPath
        Dim strFlujo As System.IO.FileStream
        Dim ofd As New OpenFileDialog
        Try

            If Not m_objField Is Nothing Then
                With ofd
                    .Multiselect = False
                    .Title = "Seleccione archivo"
                    .RestoreDirectory = True
                    ' The dialog result is ignored; a cancel leaves FileName empty, and the Trim
                    ' check below stops there.
                    .ShowDialog()
                    If Not .FileName Is Nothing Then
                        If Not .FileName.Trim = "" Then
                            ' The full path becomes the field's text, so it must fit within the
                            ' field's Length; for example, a 60-character path needs a Length of
                            ' at least 60.
                            If m_objField.Length >= .FileName.Length Then
                                strFlujo = New FileStream(.FileName, FileMode.OpenOrCreate, FileAccess.Read)
                                ' Files of 10485760 bytes or more are refused, and the text box
                                ' keeps its previous value.
                                If strFlujo.Length < 10485760 Then
                                    txtField.Text = .FileName
                                    m_HasAttachedFile = True
                                Else
                                    MessageBox.Show("Cada archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                strFlujo.Close()
                            Else
                                MessageBox.Show("Se excedió el número máximo de caracteres perimitidos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_TEXTO.SelectFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike CheckforUploadedFile, this method does not check the field, book or m_idEnc first; if
    ''' the field is missing, the outer Catch shows the error.
    ''' </summary>
    Private Sub OpenFile()
        Dim FilePath As String = ""
        Dim temp As String
        Dim ps As System.Diagnostics.ProcessStartInfo
        Dim vHelp As New System.Diagnostics.Process()
        Try
            Dim objFile As New CLS_FileFieldAttachmentBAL()
            Dim strFileName = objFile.GetFileName(m_Book.Id, "E", m_idEnc, m_objField.FieldName)
            If Not String.IsNullOrEmpty(strFileName) Then
                FilePath = Application.StartupPath & "\MINETRATEMP\"
                Dim DirInfo As New DirectoryInfo(FilePath)
                If Not DirInfo.Exists Then
                    DirInfo.Create()
                End If
                ' A yyyyMMddHHmmss prefix keeps copies opened in different seconds from
                ' overwriting each other in MINETRATEMP.
                temp = Format(Now, "yyyyMMddHHmmss")
                ' GetFileName keeps only the name part of the stored value, so the copy always
                ' lands in MINETRATEMP.
                temp = FilePath & temp & System.IO.Path.GetFileName(strFileName)
                Try
                    Dim arrData() As Byte = objFile.GetFileData(m_Book.Id, "E", m_idEnc, m_objField.FieldName)
                    If Not arrData Is Nothing Then
                        CLS_FileAccess.WriteFile(temp, arrData)

                        ' The temporary copy is handed to Process.Start with MINETRATEMP as the
                        ' working directory, and it stays in that folder afterwards.
                        ps = New System.Diagnostics.ProcessStartInfo(temp)
                        ps.WorkingDirectory = FilePath
                        vHelp.StartInfo = ps
                        vHelp.Start()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función OpenFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same lookup keys as OpenFile but writes the bytes to a path the user picks, not to
    ''' the temp folder.
    ''' </summary>
    Private Sub DownloadFile()

        Dim path As String = ""

        Dim File As New SaveFileDialog
        Dim arrFilename As Char()
        Dim arrExtention As Char()
        Dim Enclave As Integer = 0
        Try

            Dim objFile As New CLS_FileFieldAttachmentBAL()
            Dim strFileName = objFile.GetFileName(m_Book.Id, "E", m_idEnc, m_objField.FieldName)
            If Not String.IsNullOrEmpty(strFileName) Then

                arrExtention = strFileName.ToCharArray()
                arrFilename = strFileName.ToCharArray

                ' Mid is 1-based, so Enclave + 1 starts at the dot: for "report.pdf", LastIndexOf
                ' gives 6 and Mid(s, 7) gives ".pdf".
                Enclave = strFileName.LastIndexOf(".")
                ' When the only dot is the first character, or there is no dot, arrExtention keeps
                ' the whole name as set above.
                If Enclave > 0 Then
                    arrExtention = Mid(strFileName, Enclave + 1).ToCharArray
                End If

                With File
                    .AddExtension = True
                    .Title = "Guardar como"
                    .FileName = arrFilename
                    .DefaultExt = arrExtention
                    .Filter = "(*.*)|*.*"

                    ' Data is fetched only after the user confirms, so a cancelled dialog costs no
                    ' data read.
                    If .ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                        path = .FileName
                        Try
                            Dim arrData() As Byte = objFile.GetFileData(m_Book.Id, "E", m_idEnc, m_objField.FieldName)
                            If Not arrData Is Nothing Then
                                CLS_FileAccess.WriteFile(path, arrData)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End With
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función DownloadFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the base binding only when both the table and the field definition exist;
    ''' otherwise it does nothing.
    ''' </summary>
    Public Overrides Sub BindTable(ByVal dtDocument As DataTable)
        Try
            If Not dtDocument Is Nothing Then
                If Not m_objField Is Nothing Then
                    With m_objField
                        MyBase.BindTable(dtDocument)
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función loadColumns: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Overrides Sub SetDocumentNumber(ByVal num_doc As Integer, ByVal cve_enc As Integer)
        ' The base call runs before the field checks, so it still runs when m_objField is Nothing.
        MyBase.SetDocumentNumber(num_doc, cve_enc)
        Try
            If Not m_objField Is Nothing Then
                If m_objField.HelpId > 0 Then
                    If m_objField.Multiple Then
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_TEXTO.SetDocumentNumber: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the MultipleHelp Save result when the field has a help id, is Multiple, and a help
    ''' object with MultipleHelp exists; otherwise it ends without Return and yields 0.
    ''' </summary>
    Public Function SaveMultipleHelp() As Integer
        Try
            If Not m_objField Is Nothing Then
                With m_objField
                    If .HelpId > 0 Then
                        If .Multiple Then
                            If Not (objPerformHelp Is Nothing) Then
                                If Not (objPerformHelp.MultipleHelp Is Nothing) Then
                                    Return objPerformHelp.MultipleHelp.Save
                                End If
                            End If
                        End If
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_TEXTO.SaveMultipleHelp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' -1 marks a failed save, while 0 means no save was attempted.
            Return -1
        End Try
    End Function

End Class
End Namespace
