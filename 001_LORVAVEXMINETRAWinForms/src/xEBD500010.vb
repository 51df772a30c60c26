' Shows the digitized files attached to one document for a given cycle and signer group, and lets
' the user add, view or delete them; on close it records whether any rows remain. Callers set
' BookId, DocId, GrupoId, CicloId and TipoFirma before the form loads. The load handler then
' fetches rows through CLS_iDigitalizador_DoctosBAL into GridViewDocumentos, and each successful
' add or delete reloads them through LoadData. Viewing writes the stored bytes to a temporary
' folder under the startup path and starts that file. Rows flagged FileDeleted stay in the grid
' but are tinted and get a preview caption.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes.Automatizacion
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.Business

Public Class xEBD500010

    ''' <summary>
    ''' LoadData falls back to this when a query returns Nothing or no rows. Nothing in this class
    ''' assigns it, so an empty result leaves the grid with a Nothing data source.
    ''' </summary>
    Private dtDefault As DataTable = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Private m_BookId As Integer
    Private m_DocId As Integer
    Private m_GrupoId As Integer
    Private m_CicloId As Integer
    ''' <summary>
    ''' Public as a field and through HasFileAttach. The FormClosing handler overwrites it, so
    ''' callers should read it after the dialog closes.
    ''' </summary>
    Public m_HasFileAttach As Boolean
    ''' <summary>
    ''' Holds a TipoDigitalizadoFirma value. Load uses it to disable editing, and the delete handler
    ''' uses it to pick the permission check.
    ''' </summary>
    Public m_TipoFirma As Integer

    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get
        Set(ByVal value As Integer)
            m_BookId = value
        End Set
    End Property

    Public Property DocId() As Integer
        Get
            Return m_DocId
        End Get
        Set(ByVal value As Integer)
            m_DocId = value
        End Set
    End Property

    Public Property GrupoId() As Integer
        Get
            Return m_GrupoId
        End Get
        Set(ByVal value As Integer)
            m_GrupoId = value
        End Set
    End Property

    Public Property CicloId() As Integer
        Get
            Return m_CicloId
        End Get
        Set(ByVal value As Integer)
            m_CicloId = value
        End Set
    End Property

    Public Property HasFileAttach() As Boolean
        Get
            Return m_HasFileAttach
        End Get
        Set(ByVal value As Boolean)
            m_HasFileAttach = value
        End Set
    End Property

    Public Property TipoFirma() As Integer
        Get
            Return m_TipoFirma
        End Get
        Set(value As Integer)
            m_TipoFirma = value
        End Set
    End Property

    ''' <summary>
    ''' LoadData runs here and reads m_CicloId, m_DocId and m_GrupoId, so the properties must be set
    ''' before the form is shown.
    ''' </summary>
    Private Sub xEBD460010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Name

        ' The document number appears in the title only when DocId is positive; zero or a negative
        ' value gives the plain title.
        Me.Text = If(DocId > 0, String.Format("Digitalizador Ciclo de Firmas [{0}]", DocId), "Digitalizador Ciclo de Firmas")

        GridViewDocumentos.OptionsBehavior.Editable = False

        LoadData()

        ' For Elaborador and Administrador the Agregar and Borrar buttons are disabled, leaving
        ' only viewing. Every other value keeps both buttons enabled.
        If Me.m_TipoFirma = TipoDigitalizadoFirma.Elaborador OrElse Me.m_TipoFirma = TipoDigitalizadoFirma.Administrador Then
            Me.AgregarButton.Enabled = False
            Me.BorrarButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Passes this form's identifiers to the add dialog. The grid is reloaded only when that dialog
    ''' returns OK, so a cancel leaves the current rows untouched.
    ''' </summary>
    Private Sub AgregarButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AgregarButton.ItemClick
        Using f As New xEBD490010
            With f
                .BookId = m_BookId
                .DocId = m_DocId
                .CicloId = m_CicloId
                .GrupoFirmanteId = m_GrupoId
            End With

            Dim r As DialogResult = f.ShowDialog()
            If r = Windows.Forms.DialogResult.OK Then
                LoadData()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the focused file after a permission check and a confirmation. Depending on
    ''' GetDeleteRule, the record is either removed or only flagged as deleted.
    ''' </summary>
    Private Sub BorrarButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BorrarButton.ItemClick

        Try
            Dim blResp As Boolean = False

            ' Revisor may delete only when a global user exists and its Nivel is 1. If gUsuario is
            ' Nothing, blResp stays False and the "only an administrator" message is shown. Every
            ' other TipoFirma value is allowed.
            Select Case m_TipoFirma
                Case TipoDigitalizadoFirma.Revisor
                    If Not [GLOBAL].gUsuario Is Nothing Then
                        If CType([GLOBAL].gUsuario, CLS_ELEMENTO).Nivel = 1 Then
                            blResp = True
                        Else
                            blResp = False
                        End If
                    End If
                Case Else
                    blResp = True
            End Select

            Dim itemDao As New CLS_iDigitalizador_DoctosBAL

            'Verificando el estado del ciclo de firmado
            Dim lngDocId As Integer = GridViewDocumentos.GetFocusedRowCellValue("NUM_DOC")
            ' These values come from the focused row. With no focused row NUM_DOC converts to 0,
            ' and the lngDocId check below then skips the delete silently.
            Dim strFileName As String = GridViewDocumentos.GetFocusedRowCellValue("FileName")
            ' A DBNull FileDeleted counts as not deleted. A row already flagged as deleted is
            ' skipped without any message.
            Dim blFileDeleted As Boolean = If(IsDBNull(GridViewDocumentos.GetFocusedRowCellValue("FileDeleted")), False, GridViewDocumentos.GetFocusedRowCellValue("FileDeleted"))

            If blResp = True Then
                If lngDocId > 0 Then
                    If blFileDeleted = False Then
                        If MessageBox.Show(String.Format("¿Desea eliminar el archivo [{0}]?", strFileName), "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

                            'Si es puede eliminar el archivo
                            If itemDao.GetDeleteRule(CicloId, GrupoId) = True Then
                                ' When the rule allows it, Delete is called with the cycle and
                                ' group. A zero result produces no message and no reload, so the
                                ' grid keeps showing the row.
                                Dim intResp As Integer = itemDao.Delete(lngDocId, m_CicloId, m_GrupoId)

                                If intResp <> 0 Then
                                    MessageBox.Show(String.Format("El archivo [{0}], se eliminó correctamente.", strFileName), "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

                                    LoadData()
                                End If
                            Else
                                ' When the rule forbids removal, the row is only flagged by
                                ' NUM_DOC. After the reload it reappears tinted, captioned
                                ' "Archivo Eliminado", and is no longer deletable.
                                itemDao.DeletedIndicatorByNumDoc(lngDocId)

                                MessageBox.Show(String.Format("El archivo [{0}], se eliminó correctamente.", strFileName), "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

                                LoadData()
                            End If
                        End If
                    End If
                End If
            Else
                ' Reached only when blResp is False, which happens only in the Revisor branch.
                MessageBox.Show(String.Format("El documento [{0}] esta actualmente firmado, el archivo [{1}] solo puede ser eliminado por un administrador.", m_DocId, strFileName), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the focused DataRow. If nothing is focused, nothing happens; errors from opening are
    ''' shown as a bare message.
    ''' </summary>
    Private Sub VisualizarButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles VisualizarButton.ItemClick
        Dim selectedRow As DataRow = GridViewDocumentos.GetFocusedDataRow()

        Try
            If Not selectedRow Is Nothing Then
                OpenDocumentFile(selectedRow("NUM_DOC"))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the editor of the HasObservaciones column with a check editor whose checked state
    ''' shows a notepad picture. The column must exist in the view, otherwise assigning ColumnEdit
    ''' throws.
    ''' </summary>
    Private Sub CreateImageColumn()
        Dim itemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

        itemCheckEdit = TryCast(Me.GridControlDocumentos.RepositoryItems.Add("CheckEdit"), DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
        itemCheckEdit.PictureChecked = My.Resources.Notepad_12x12
        itemCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined

        With Me.GridViewDocumentos
            Dim column As GridColumn = .Columns("HasObservaciones")
            column.ColumnEdit = itemCheckEdit
        End With
    End Sub

    ''' <summary>
    ''' Reads the document record and its bytes by id and writes them to a date-stamped file under
    ''' MINETRAFILETEMP in the startup path. It then starts that file by path, with the folder as
    ''' working directory.
    ''' </summary>
    Private Sub OpenDocumentFile(ByVal DocumentoId As Integer)
        Dim Path As String = ""
        Dim FileName As String = ""
        Dim fileType As String = ""
        Dim TmpName As String = ""
        Dim ProcessInfo As System.Diagnostics.ProcessStartInfo
        Dim Process As New System.Diagnostics.Process

        Try
            Cursor = Cursors.WaitCursor

            Dim DocumentosDAO As New CLS_iDigitalizador_DoctosBAL
            Dim item As CLS_iDigitalizador_DoctosInfo = DocumentosDAO.GetEntityObject(DocumentoId)

            If Not item Is Nothing Then
                ' The trailing backslash lets the String.Format below append the stamp directly to
                ' the folder path.
                Path = System.IO.Path.Combine(Application.StartupPath, "MINETRAFILETEMP" & "\")

                FileName = System.IO.Path.GetFileName(item.FileName)
                ' GetFileName is applied to the type as well, which drops any directory part from
                ' it.
                fileType = System.IO.Path.GetFileName(item.FileType)

                ' The temp name is the folder, a yyyyMMdd stamp, an underscore, the file name and
                ' then the type. For example, name "acta" with type ".pdf" gives
                ' "...\MINETRAFILETEMP\<yyyyMMdd>_acta.pdf".
                TmpName = String.Format("{0}{2}_{1}{3}", Path, FileName, DateTime.Now.ToString("yyyyMMdd"), fileType)

                ' Both sides are resolved to full paths, so a stored name containing something
                ' like "..\" that lands outside the temp folder makes the method return without
                ' writing or opening anything.
                If Not System.IO.Path.GetFullPath(TmpName).StartsWith(System.IO.Path.GetFullPath(Path), StringComparison.OrdinalIgnoreCase) Then
                    Return
                End If

                ' A copy from the same day is removed first, so the file is always rewritten from
                ' the database.
                If System.IO.File.Exists(TmpName) Then
                    System.IO.File.Delete(TmpName)
                End If

                If Not String.IsNullOrEmpty(TmpName) Then
                    Dim Directory As New System.IO.DirectoryInfo(Path)

                    ' The folder is created on first use; Create does nothing harmful if it
                    ' already exists.
                    If Not Directory.Exists Then
                        Directory.Create()
                    End If

                    Dim FileBin() As Byte

                    Try
                        ' When the database returns Nothing, no file is written or started, and no
                        ' message appears.
                        FileBin = DocumentosDAO.GetDocumentFileFromDb(DocumentoId)

                        If Not FileBin Is Nothing Then
                            CLS_FileAccess.WriteFile(TmpName, FileBin)

                            ProcessInfo = New System.Diagnostics.ProcessStartInfo(TmpName)
                            ProcessInfo.WorkingDirectory = Path

                            Process.StartInfo = ProcessInfo
                            Process.Start()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función OpenFile(): " & _
                                        ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Restores the cursor on every path, including the early Return and caught errors.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid for the current cycle, document and group; a failure shows the message and
    ''' leaves the previous data source in place.
    ''' </summary>
    Private Sub LoadData()
        Try
            Dim data As DataTable = Nothing
            Dim itemDao As New CLS_iDigitalizador_DoctosBAL

            data = itemDao.GetDigitalDocumentsByDocId(m_CicloId, m_DocId, m_GrupoId)

            If Not data Is Nothing AndAlso data.Rows.Count > 0 Then
                GridViewDocumentos.GridControl.DataSource = data
            Else
                GridViewDocumentos.GridControl.DataSource = dtDefault
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' RowCount includes rows flagged FileDeleted, so a document whose files were all only flagged
    ''' still reports HasFileAttach as True.
    ''' </summary>
    Private Sub xEBD500010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If GridViewDocumentos.RowCount > 0 Then
            m_HasFileAttach = True
        Else
            m_HasFileAttach = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the row at the given handle has FileDeleted True. A DBNull value
    ''' fails the Boolean conversion and lands in the Catch, returning False, as does a row that is
    ''' not a DataRowView.
    ''' </summary>
    Private Function VerifyPreviewText(ByVal SelectedIndex As Integer) As Boolean
        Try
            Dim drv As System.Data.DataRowView = CType(GridViewDocumentos.GetRow(SelectedIndex), System.Data.DataRowView)

            If Not drv Is Nothing Then
                Dim value As Boolean = drv("FileDeleted")

                If value = True Then
                    Return True
                Else
                    Return False
                End If
            End If

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Supplies per-row preview text: "Archivo Eliminado" for flagged rows, empty otherwise.
    ''' </summary>
    Private Sub GridViewDocumentos_CalcPreviewText(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventArgs) Handles GridViewDocumentos.CalcPreviewText
        If VerifyPreviewText(e.RowHandle) = True Then
            e.PreviewText = "Archivo Eliminado"
        Else
            e.PreviewText = ""
        End If
    End Sub

    ''' <summary>
    ''' Only non-negative handles are styled, which skips grid rows that are not data rows. Flagged
    ''' rows get a Salmon to SeaShell background, and DBNull counts as not deleted.
    ''' </summary>
    Private Sub GridViewDocumentos_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridViewDocumentos.RowStyle
        Dim View As GridView = CType(sender, GridView)

        If e.RowHandle >= 0 Then
            Dim value As Boolean = If(IsDBNull(View.GetRowCellValue(e.RowHandle, View.Columns("FileDeleted"))) = False, View.GetRowCellValue(e.RowHandle, View.Columns("FileDeleted")), False)

            If value = True Then
                e.Appearance.BackColor = Color.Salmon
                e.Appearance.BackColor2 = Color.SeaShell
            End If
        End If
    End Sub

End Class
