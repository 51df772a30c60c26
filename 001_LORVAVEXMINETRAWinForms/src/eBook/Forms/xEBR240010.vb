' A WinForms dialog for attaching one file to a related object within a section, stored through
' CLS_FileAttach. The constructor loads the current attachment record into FileAttach. The
' Activated handler shows that record's file name. The browse handlers let the user pick a new
' path. The save button runs AttachFile, which either uploads the chosen file's bytes (after a
' confirmation when one already exists) or, when the box is empty, deletes the stored record.
' Every handler shares the bEnableEvents flag: it clears the flag on entry and restores it in
' Finally, so a nested event raised during the work is ignored.
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.IO

Namespace eBook.Forms
Public Class xEBR240010

#Region " WinForm MustInherit"

    ''' <summary>
    ''' Attachment record for the current section and object. It is loaded once in the constructor,
    ''' read by Activated, and overwritten and saved by AttachFile.
    ''' </summary>
    Dim FileAttach As CLS_FileAttachInfo
    ''' <summary>
    ''' Data access object used to load, save and delete the attachment record. It is created once
    ''' per form instance in the constructor.
    ''' </summary>
    Dim FileBAL As CLS_FileAttach

#End Region

#Region " Constructor "


    ''' <summary>
    ''' llamada del formulario necesaria para el Diseñador de Windows Forms.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal Publisher_FormName As String, ByVal Section_Name As String, ByVal Object_RelatedId As String, ByVal Object_RelatedPrompt As String, ByVal Object_RelatedName As String, ByVal File_NamePrompt As String, ByVal File_DialogTitle As String, ByVal File_DialogFilter As String)
        InitializeComponent()

        ' The property assignments come before GetFileAttach because that call reads SectionName
        ' and ObjectRelatedId. The UI-backed properties also need the controls built by
        ' InitializeComponent.
        Me.PublisherFormTitle = Publisher_FormName
        Me.SectionName = Section_Name
        ' Object_RelatedId arrives as a String and is converted to Integer on assignment, so it
        ' must hold a whole number or the constructor throws.
        Me.ObjectRelatedId = Object_RelatedId
        Me.ObjectRelatedName = Object_RelatedName
        Me.ObjectRelatedPrompt = Object_RelatedPrompt
        Me.FileNamePrompt = File_NamePrompt
        Me.FileDialogTitle = File_DialogTitle
        Me.FileDialogFilter = File_DialogFilter

        FileBAL = New CLS_FileAttach


        ' Until this returns, FileAttach is Nothing. The rest of the form dereferences it without
        ' checking, so this call must yield a record.
        FileAttach = FileBAL.GetFileAttach(Me.SectionName, Me.ObjectRelatedId, False)

    End Sub

#End Region

#Region " Campos "

    Dim m_SectionName As String
    Dim m_ObjectRelatedId As Integer

#End Region

#Region " Propiedades "


    Public Property PublisherFormTitle() As String
        Get
            Return FormTitleBarStaticItem.Caption
        End Get
        Set(ByVal Value As String)
            ' The caption is stored trimmed and upper-cased, so "  libro mayor " reads back as
            ' "LIBRO MAYOR". Passing Nothing throws here.
            FormTitleBarStaticItem.Caption = Value.Trim.ToUpper
        End Set
    End Property

    Public Property SectionName() As String
        Get
            Return m_SectionName
        End Get
        Set(ByVal value As String)
            m_SectionName = value
        End Set
    End Property

    Public Property ObjectRelatedId() As Integer
        Get
            Return m_ObjectRelatedId
        End Get
        Set(ByVal value As Integer)
            m_ObjectRelatedId = value
        End Set
    End Property

    Public Property ObjectRelatedPrompt() As String
        Get
            Return OptionPromptLayoutControlItem.Text
        End Get
        Set(ByVal Value As String)
            OptionPromptLayoutControlItem.Text = Value
        End Set
    End Property

    Public Property ObjectRelatedName() As String
        Get
            Return OptionPromptTextEdit.Text
        End Get
        Set(ByVal Value As String)
            OptionPromptTextEdit.Text = Value
        End Set
    End Property

    Public Property FileNamePrompt() As String
        Get
            Return FileNamePromptLayoutControlItem.Text
        End Get
        Set(ByVal Value As String)
            FileNamePromptLayoutControlItem.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Title and filter are only held here and applied to the OpenFileDialog each time BrowseFile
    ''' runs.
    ''' </summary>
    Public Property FileDialogTitle() As String
        Get
            Return m_FileDialogTitle
        End Get
        Set(ByVal Value As String)
            m_FileDialogTitle = Value
        End Set
    End Property
    Dim m_FileDialogTitle As String

    ''' <summary>
    ''' Uses OpenFileDialog filter syntax, for example "PDF|*.pdf". A malformed filter makes the
    ''' dialog throw when it is assigned in BrowseFile.
    ''' </summary>
    Public Property FileDialogFilter() As String
        Get
            Return m_FileDialogFilter
        End Get
        Set(ByVal Value As String)
            m_FileDialogFilter = Value
        End Set
    End Property
    Dim m_FileDialogFilter As String

#End Region

#Region " Eventos Formulario "

    ''' <summary>
    ''' Cuando el Formulario de activa  o entra en primer plano
    ''' </summary>
    ''' <param name="sender">Contenedor del Formulario</param>
    ''' <param name="e">Evento Primer Plano</param>
    ''' <remarks></remarks>
    Private Sub EC690010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The flag is restored in Finally, so this body runs on every activation. The file box is
        ' reset to the stored file name whenever the form regains focus, including after a path
        ' was browsed but not saved.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Text = My.Resources.AssemblyName
            Me.FormNameBarStaticItem.Caption = Me.Name
            Cursor = Cursors.WaitCursor
            Try
                ' The window text first shows the assembly name and is then replaced by the
                ' publisher title. If reading the title fails, the assembly name stays.
                Me.Text = Me.PublisherFormTitle
                SetProgramMessage("Espere un momento por favor...")
                ' Shows only the stored file name, not a full path, because AttachFile saves
                ' fi.Name.
                Me.FileNameButtonEdit.Text = FileAttach.FileName

            Catch ex As Exception
                Dim msg As String = String.Format("EC690010_Activated: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(msg, "Minetra", EventLogEntryType.[Error], "Application")
                MessageBox.Show(ex.Message)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Evento que se genera al momento que el usuario pulsa el boton de busqueda o examinar.
    ''' </summary>
    ''' <param name="sender">Boton Examinar</param>
    ''' <param name="e">Evento Click Examinar</param>
    ''' <remarks></remarks>
    Private Sub FileNameButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FileNameButtonEdit.ButtonClick
        ' The button click, double click and F4 handlers all funnel into BrowseFile under the same
        ' flag and cursor pattern.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                BrowseFile()
            Catch ex As Exception
                MessageBox.Show(String.Format("FileNameButtonEdit_ButtonClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Evento que se genera al hacer doble click sobre el control
    ''' </summary>
    ''' <param name="sender">Control FileNameButtonEdit</param>
    ''' <param name="e">Evento DoubleClick del control</param>
    ''' <remarks></remarks>
    Private Sub FileNameButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles FileNameButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                BrowseFile()
            Catch ex As Exception
                MessageBox.Show(String.Format("FileNameButtonEdit_DoubleClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Evento que se genera cuando el control FileNameButtonEdit toma el foco
    ''' </summary>
    ''' <param name="sender">Control </param>
    ''' <param name="e">Evento Enter del Control</param>
    ''' <remarks></remarks>
    Private Sub FileNameButtonEdit_Enter(sender As Object, e As EventArgs) Handles FileNameButtonEdit.Enter
        ' The hint set here is cleared by the Validated handler and by the Finally blocks of the
        ' other handlers.
        SetProgramMessage("<F4> Para obtener ayuda de archivos.")
    End Sub

    ''' <summary>
    ''' Muestra el cuadro de dialogo para navegar por los directorios y establecer la ruta
    ''' del documento a adjuntar
    ''' </summary>
    ''' <param name="sender">Control FileNameButtonEdit</param>
    ''' <param name="e">Evento KeyDown del Control</param>
    ''' <remarks></remarks>
    Private Sub FileNameButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles FileNameButtonEdit.KeyDown
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' Any key passes through the flag and cursor toggling, but only F4 opens the
                ' dialog.
                If e.KeyCode = Keys.F4 Then
                    BrowseFile()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("FileNameButtonEdit_KeyDown: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Evento que se genera cuando el control es validado en cuanto a contenido
    ''' </summary>
    ''' <param name="sender">Control FileNameButtonEdit</param>
    ''' <param name="e">Evento Validated del control</param>
    ''' <remarks></remarks>
    Private Sub FileNameButtonEdit_Validated(sender As Object, e As EventArgs) Handles FileNameButtonEdit.Validated
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Publica el documento adjunto en la tabla FILE_ATTACH de SQL
    ''' </summary>
    ''' <param name="sender">Boton Guardar</param>
    ''' <param name="e">Evento Click del Control</param>
    ''' <remarks></remarks>
    Private Sub SaveSimpleButton_Click(sender As Object, e As EventArgs) Handles SaveSimpleButton.Click
        ' AttachFile shows its own error messages, so this handler only restores the flag, message
        ' and cursor.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                AttachFile()
            Catch ex As Exception

            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

#End Region

#Region " Funciones y Procedimientos "

    ''' <summary>
    ''' Busca un archivo deseado y lo asigna a la variable .Text del control FileNameButtonEdit
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BrowseFile()
        Try
            Dim examinarDir As String = System.Windows.Forms.Application.StartupPath
            Using fileOpen As New OpenFileDialog
                ' The dialog is configured for a single file. The title and filter come from the
                ' constructor arguments.
                fileOpen.Multiselect = False
                fileOpen.Title = FileDialogTitle
                fileOpen.Filter = FileDialogFilter
                ' After the dialog closes, the process working directory is put back to what it
                ' was before.
                fileOpen.RestoreDirectory = True
                ' Exit Sub inside Using still disposes the dialog.
                If fileOpen.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
                ' On Cancel the box keeps its current text. The limit is 99 characters of full path.
                If fileOpen.FileName.Length <= 99 Then
                    ' For example, a 99-character path is accepted and a 100-character one only
                    ' shows the notice, leaving the box unchanged.
                    Me.FileNameButtonEdit.Text = fileOpen.FileName
                Else
                    System.Windows.Forms.MessageBox.Show("Se excedió el número máximo de caracteres permitidos.", _
                    "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using
        Catch ex As Exception
            ' Reports the method where the exception was raised, taken from TargetSite, together
            ' with its message.
            System.Windows.Forms.MessageBox.Show("Error en la función Examinar(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Publica el archivo en la tabla FILE_ATTACH de SQL
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AttachFile()
        Try
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Publicando el archivo...")
            ' With a positive ObjectRelatedId and a non-blank path the file is uploaded. Otherwise
            ' control goes to the Else branch, which removes any stored attachment.
            If ObjectRelatedId > 0 AndAlso Not String.IsNullOrEmpty(FileNameButtonEdit.Text.Trim) Then
                ' Leading and trailing blanks are trimmed before the path is resolved, matching
                ' the emptiness test above.
                Dim fi As New FileInfo(FileNameButtonEdit.Text.Trim)
                If fi.Exists Then
                    ' The previous name is captured before FileAttach is overwritten. It decides
                    ' between a first publication and a replacement, and it is shown in the
                    ' replace prompt.
                    Dim FileNameOld As String = FileAttach.FileName
                    Dim fstr As New FileStream(fi.FullName, FileMode.OpenOrCreate, FileAccess.Read)
                    Dim arrByte() As Byte
                    ' The array holds exactly Length bytes: a 5-byte file gives indices 0 to 4,
                    ' and an empty file gives a zero-length array. CInt overflows for files above
                    ' Int32.MaxValue bytes, and the outer Catch reports that.
                    ReDim arrByte(CInt(fstr.Length) - 1)
                    fstr.Read(arrByte, 0, CInt(fstr.Length))

                    'Validando el valor maximo admitido por el campo BLOB en FILE_ATTACH
                    If fstr.Length > 10485760 Then
                        MessageBox.Show("El archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        fstr.Close()
                        Exit Sub
                    End If
                    ' Only the bare name is stored, so "C:\docs\acta.pdf" is saved as "acta.pdf".
                    FileAttach.FileName = fi.Name
                    FileAttach.FileData = arrByte
                    ' The content type is the extension including its dot, for example ".pdf".
                    FileAttach.ContentType = fi.Extension
                    fstr.Close()
                    ' An empty previous name means nothing was published yet, so related report
                    ' attachments keyed by IdSec are cleaned before the first save.
                    If String.IsNullOrEmpty(FileNameOld) Then
                        Dim ReportBAL As New CLS_ReportBAL
                        ReportBAL.CleanReportFileAttach(FileAttach.IdSec)
                        FileBAL.Save(FileAttach)
                        MessageBox.Show("Archivo publicado correctamente")
                    Else
                        ' Answering No leaves the database unchanged, but FileAttach in memory
                        ' already holds the new file.
                        If MessageBox.Show(String.Format("Existe publicado previamente el archivo {0}, ¿Desea reemplazarlo?", FileNameOld), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            FileBAL.Save(FileAttach)
                            MessageBox.Show("Archivo publicado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
                ' Reached whether the file was missing, saved or the replacement declined, so the
                ' form closes in each of those cases. The only exception is the size-limit exit.
                Me.Close()
            Else
                ' A positive Id marks an existing stored record. Clearing the path and saving
                ' therefore deletes it, while the form stays open.
                If FileAttach.Id > 0 Then
                    FileBAL.Delete(FileAttach.Id)
                    MessageBox.Show("Configuración guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Attachfile(" + ex.TargetSite.Name + "): " + ex.Message)
        Finally
            ' Processes pending window messages before the cursor is reset.
            Application.DoEvents()
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
End Namespace
