' Lets a grid text field hold a file attachment, and adds a time-of-day column type for a WinForms
' DataGridView. In the attachment column, F8 puts a chosen local file path into the text box once
' the path length and file size pass their checks, and F10 fetches the stored attachment through
' the file attachment business layer and saves it where the user picks. The hour column's template
' is a HourCell, whose EditType makes the grid host a HourEditingControl. The cell seeds that
' picker's value when editing starts, and the picker reports each change back to the grid so the
' edit is committed as a Date.
#Region "Directivas"

Imports System.IO

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base

Imports CORE = LORVAVEX.MINETRA.CoreFoundation
Imports CONTROLS = LORVAVEX.MINETRA.WinForms.Controls
Imports LORVAVEX.DESIGNER.WinForms.Controls
Imports LORVAVEX.MINETRA.Libraries

Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook


#End Region

Namespace eBook

    ''' <summary>
    ''' Grid column for a template field whose text is a file path; the field's Length limits the
    ''' path, and the attachment is looked up by book, "E", the record id in m_IdEnc and the field
    ''' name.
    ''' </summary>
    Public Class CLS_GRIDTEXTO
        Inherits CLS_GRIDFieldBaseColumn

#Region "Constructor"

        Public Sub New(ByVal nCol As Integer, ByVal Field As CLS_Template_Fields)

            MyBase.New(nCol, Field)

        End Sub

#End Region

#Region "Manejo de Eventos"

        Protected Overloads Overrides Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs)

            MyBase.TextBox_Enter(sender, e)

            ' bContinua is a re-entrancy gate: it is cleared while the handler's work runs and
            ' restored in Finally even on error, so events raised by that work are skipped rather
            ' than nested.
            If bContinua Then

                Try

                    bContinua = False

                    checkforUploadedFile()
                Catch ex As Exception

                    MessageBox.Show("Error en la función TextBox_Enter(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Finally

                    bContinua = True

                End Try
            End If

        End Sub

        Protected Overloads Overrides Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

            MyBase.TextBox_KeyDown(sender, e)

            If bContinua Then

                Try

                    bContinua = False

                    ' F8 selects a file, F9 calls OpenFile and F10 downloads the stored
                    ' attachment; any other key only gets the base class handling.
                    If e.KeyCode = Keys.F8 Then
                        SelectFile()
                    ElseIf e.KeyCode = Keys.F9 Then
                        OpenFile()
                    ElseIf e.KeyCode = Keys.F10 Then
                        DownloadFile()
                    End If

                Catch ex As Exception

                    MessageBox.Show("Error en la función txtField_KeyDown(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Finally

                    bContinua = True

                End Try
            End If

        End Sub

#End Region

#Region "Métodos privados"


        Private Sub checkforUploadedFile()
            Dim sFileName As String = ""

            Try

            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_GRIDTEXTO.checkforUploadedFile(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Puts the chosen file's full path in the text box; it does nothing when the column has no
        ''' template field.
        ''' </summary>
        Private Sub SelectFile()

            Dim strInitialPath As String = Application.StartupPath
            Dim openfiledlg_file As New OpenFileDialog()

            Try

                If (Not m_Field Is Nothing) Then
                    With openfiledlg_file

                        .Multiselect = False
                        .Title = "Seleccione archivo"
                        .RestoreDirectory = True
                        .ShowDialog()

                        ' The ShowDialog result is not checked, but a cancelled dialog leaves
                        ' FileName empty, so a cancel never reaches the checks below.
                        If (Not .FileName Is Nothing) AndAlso (Not .FileName.Trim() = "") Then
                            ' The whole path, not just the file name, must fit the field: with a
                            ' field Length of 50, a 60-character path is rejected with a message.
                            If m_Field.Length >= .FileName.Length() Then
                                Dim itemFile As New System.IO.FileStream(.FileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)

                                ' Only files shorter than 10485760 bytes are accepted; a larger
                                ' file leaves the text box unchanged.
                                If itemFile.Length < 10485760 Then
                                    TextBox.Text = .FileName
                                Else
                                    MessageBox.Show("Cada archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                ' The stream is opened only to read its length and is closed here
                                ' on both branches; an exception before this line skips the close
                                ' and goes to the handler.
                                itemFile.Close()
                            Else
                                MessageBox.Show("Se excedió el número máximo de caracteres perimitidos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If

                    End With

                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CTRL_TEXTO.SelectFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Private Sub OpenFile()
            Dim sFileName As String = ""
            Dim itemProcess As New Process()
            Try


            Catch ex As Exception
                MessageBox.Show("Error en la función OpenFile(): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Saves the attachment stored for this field to a path chosen in a save dialog, asking the
        ''' business layer for the stored name first and for the bytes only after the user confirms.
        ''' </summary>
        Private Sub DownloadFile()

            Dim sFileName As String = ""
            Dim openfiledlg_file As New SaveFileDialog
            Dim cFile(), cEx() As Char

            Try

                Dim strFilePath As String
                Dim filDAL As New CLS_FileFieldAttachmentBAL()

                Dim iPos As Integer = 0
                strFilePath = filDAL.GetFileName(m_BookId, "E", m_IdEnc, m_Field.FieldName)

                ' With no stored file name there is nothing to download, so no dialog is shown.
                If Not String.IsNullOrEmpty(strFilePath) Then

                    cFile = strFilePath.ToCharArray
                    cEx = strFilePath.ToCharArray
                    iPos = strFilePath.LastIndexOf(".")

                    ' LastIndexOf is zero-based and Mid is one-based, so Mid starts at the dot
                    ' itself: "report.pdf" gives iPos 6, Mid from position 7, and a default
                    ' extension of ".pdf". The extension is taken only when a dot appears after
                    ' the first character.
                    If iPos > 0 Then cFile = Mid(strFilePath, iPos + 1).ToCharArray
                    With openfiledlg_file
                        .AddExtension = True
                        .Title = "Guardar como"
                        ' The stored name, path included, is proposed as the save file name.
                        .FileName = New String(cEx)
                        .DefaultExt = New String(cFile)
                        .Filter = "(*.*)|*.*"

                        ' Any result other than Cancel proceeds, including closing the dialog some
                        ' other way.
                        If .ShowDialog <> DialogResult.Cancel Then
                            Dim strFilePath2 As String = .FileName
                            Try
                                ' Errors from fetching or writing the bytes are caught here and
                                ' shown as a bare message, so they never reach the outer handler.
                                Dim fileData As Byte() = filDAL.GetFileData(m_BookId, "E", m_IdEnc, m_Field.FieldName)
                                ' When no bytes come back, no file is written and the user gets no
                                ' message.
                                If Not fileData Is Nothing Then
                                    CLS_FileAccess.WriteFile(strFilePath2, fileData)
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                        End If
                    End With
                End If

            Catch ex As Exception


                MessageBox.Show("Error en la función DownloadFile(): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        End Sub

#End Region

    End Class

    ' ---------------------------------------------------------------------------------------------------------------------
    ' Defines the hour column type for the DataGridView.
    ' This is derived from DataGridViewColumn like any normal column class, and just sets the
    ' CellTemplate to be a HourCell.
    '
    ' The Cell Template type has to be DataGridViewCell or any class that is directly or indirectly
    ' derived from it.
    ' ---------------------------------------------------------------------------------------------------------------------
    Public Class CLS_HourColumn
        Inherits DataGridViewColumn

        ''' <summary>
        ''' The HourCell passed here becomes the CellTemplate, which the grid copies to create each
        ''' cell of the column.
        ''' </summary>
        Public Sub New()
            MyBase.New(New HourCell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get

            Set(ByVal value As DataGridViewCell)
                ' Ensure that the cell used for the template is a HourCell.
                If (value IsNot Nothing) AndAlso Not GetType(HourCell).IsAssignableFrom(value.[GetType]()) Then
                    ' Nothing is still accepted as a template; only a cell of a different type is
                    ' rejected.
                    Throw New InvalidCastException("Must be a HourCell")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property
    End Class

    ' ---------------------------------------------------------------------------------------------------------------------
    ' The Hourcell derives from the DataGridView TextBoxCell and has almost all the same properties
    ' and behaviors, except for the few places where the HourCell shows a hour instead of the text.
    ' ---------------------------------------------------------------------------------------------------------------------
    Public Class HourCell
        Inherits DataGridViewTextBoxCell

        Public Sub New()
            ' Use the short time format.
            Me.Style.Format = "t"
        End Sub

        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
            ' Set the value of the editing control to the current cell value.
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            ' This cast holds because EditType names HourEditingControl, so the grid has already
            ' created and hosted that type before this call.
            Dim ctl As HourEditingControl = DirectCast(Me.DataGridView.EditingControl, HourEditingControl)
            ' A DBNull or Nothing cell opens the picker at the current time rather than failing in CDate.
            If Not IsDBNull(Me.Value) AndAlso Me.Value IsNot Nothing Then
                ctl.Value = CDate(Me.Value)
            Else
                ctl.Value = Now()
            End If
        End Sub

        ' Return the type of the editing control that HourCell uses.
        Public Overrides ReadOnly Property EditType() As Type
            Get
                Return GetType(HourEditingControl)
            End Get
        End Property

        ' Return the type of the value that HourCell contains.
        Public Overrides ReadOnly Property ValueType() As Type
            Get
                Return GetType(Date)
            End Get
        End Property

        ' Use the current date and time as the default value.
        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                Return DateTime.Now
            End Get
        End Property
    End Class

    ' ---------------------------------------------------------------------------------------------------------------------
    ' Editing control for the HourCell, based on the DateTimePicker control in time format.
    ' ---------------------------------------------------------------------------------------------------------------------
    Friend Class HourEditingControl
        Inherits DateTimePicker
        Implements IDataGridViewEditingControl
        ''' <summary>
        ''' The grid that hosts this control, set by the grid through EditingControlDataGridView and
        ''' used in OnValueChanged.
        ''' </summary>
        Private dataGridViewControl As DataGridView
        ''' <summary>
        ''' The grid reads and resets this flag to know whether the edit has pending changes to
        ''' commit.
        ''' </summary>
        Private valueIsChanged As Boolean = False
        Private rowIndexNum As Integer

        ' Simple constructor that sets some defaults
        Public Sub New()
            MyBase.Format = DateTimePickerFormat.Time
            Me.ShowUpDown = True
        End Sub

        ' Implements the IDataGridViewEditingControl.EditingControlFormattedValue property.
        ' Uses the short time format.
        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                ' Only the time part is returned, so with Value set to 14:30 on any day the
                ' formatted value is the culture's short time string, such as "2:30 PM".
                Return Value.ToShortTimeString()
            End Get
            Set(ByVal value As Object)
                ' Non-string values are ignored and the picker keeps its current time; an
                ' unparsable string throws from DateTime.Parse.
                If TypeOf value Is String Then
                    Me.Value = DateTime.Parse(CStr(value))
                End If
            End Set
        End Property

        ' Implements the IDataGridViewEditingControl.GetEditingControlFormattedValue method.
        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return EditingControlFormattedValue
        End Function

        ' Implements the IDataGridViewEditingControl.ApplyCellStyleToEditingControl method.
        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Me.Font = dataGridViewCellStyle.Font
            Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
            Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
        End Sub

        ' Implements the IDataGridViewEditingControl.EditingControlRowIndex property.
        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return rowIndexNum
            End Get
            Set(ByVal value As Integer)
                rowIndexNum = value
            End Set
        End Property

        ' Implements the IDataGridViewEditingControl.EditingControlWantsInputKey method.
        Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            ' Masking with Keys.KeyCode drops Shift, Ctrl and Alt, so Shift+Up is treated as Up.
            Select Case key And Keys.KeyCode
                Case Keys.Right, Keys.Left, Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.[End]
                    Return True
                Case Else
                    ' Navigation keys always go to the picker to change the time; any other key
                    ' goes to the picker only when the grid does not want it, so keys such as Tab
                    ' and Enter still move between cells.
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        ' Implements the IDataGridViewEditingControl.PrepareEditingControlForEdit method.
        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            ' No preparation needs to be done.
        End Sub

        ' Implements the IDataGridViewEditingControl.RepositionEditingControlOnValueChange property.
        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                ' A changed time never alters the control's size, so the grid does not re-layout
                ' the editor on each change.
                Return False
            End Get
        End Property

        ' Implements the IDataGridViewEditingControl.EditingControlDataGridView property.
        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return dataGridViewControl
            End Get
            Set(ByVal value As DataGridView)
                dataGridViewControl = value
            End Set
        End Property

        ' Implements the IDataGridViewEditingControl.EditingControlValueChanged property.
        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return valueIsChanged
            End Get
            Set(ByVal value As Boolean)
                valueIsChanged = value
            End Set
        End Property

        'Implements the IDataGridViewEditingControl.EditingPanelCursor property
        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return MyBase.Cursor
            End Get
        End Property

        ''' <summary>
        ''' The picker raises ValueChanged for every up-down step or typed change, so each one marks
        ''' the cell as edited.
        ''' </summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            ' Notify the DataGridView that the contents of the cell have changed.
            valueIsChanged = True
            ' Marking the current cell dirty makes the grid treat the edit as pending and read the
            ' new formatted value when the edit is committed; this assumes the grid has already
            ' set EditingControlDataGridView.
            EditingControlDataGridView.NotifyCurrentCellDirty(True)
            MyBase.OnValueChanged(eventargs)
        End Sub

    End Class
End Namespace
