Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils

Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBOOK.Controls
Public Class CTRL_Processes

#Region " Constants "


#End Region

#Region " Variables "

    ''' <summary>
    ''' While this is False, LoadData, Add, Edit, Delete, Preview and Export return at once, so a
    ''' second click during a running action is ignored.
    ''' </summary>
    Public bEnableEvents As Boolean = True
    ''' <summary>
    ''' LoadData clears this before its work and nothing in this control sets it back, so LoadData
    ''' loads at most once; later reloads go through LoadDatasource.
    ''' </summary>
    Public bStart As Boolean = True
    ''' <summary>
    ''' Holds the list last returned by FindBy, which is also the grid's data source; each
    ''' LoadDatasource replaces it.
    ''' </summary>
    Private m_ProcessList As List(Of CLS_ButtonInfo)

#End Region

#Region " Constructors and Destructors "

#End Region

#Region " Properties "

    ''' <summary>
    ''' Serves both as the FindBy filter and as the template for new records in Add; LoadDatasource
    ''' creates an empty one when it is Nothing.
    ''' </summary>
    Public Property ProcessInfo As CLS_ButtonInfo

    ''' <summary>
    ''' Only the add dialog receives this value; Edit does not pass it on.
    ''' </summary>
    Public Property ShowGeneralInfoGroup As Boolean

    Public ReadOnly Property ProcessList As List(Of CLS_ButtonInfo)
        Get
            Return m_ProcessList
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Editing starts only when IsRow confirms a data row; inside an xEBC870020 form the dialog
    ''' opens with EnableProgramName False, elsewhere True.
    ''' </summary>
    Private Sub ProcessGridView_DoubleClick(sender As Object, e As EventArgs) Handles ProcessGridView.DoubleClick
        If IsRow(ProcessGridView) = True Then
            If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.GetType Is GetType(Forms.xEBC870020) Then
                Edit(False)
            Else
                Edit()
            End If
        End If
    End Sub

#Region " Common Options "

    ''' <summary>
    ''' Meant as the first-time setup: it opens the find panel and fills the grid, and any error is
    ''' shown in a message box instead of being thrown.
    ''' </summary>
    Public Sub LoadData()

        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.Text = My.Resources.AssemblyName

                Try
                    ProcessGridView.ShowFindPanel()
                    LoadDatasource()
                Catch ex As Exception
                    MessageBox.Show($"LoadData: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

#End Region

#Region " Add Options "

    Public Sub Add()
        Add(True)
    End Sub

    Public Sub Add(EnableProgramName As Boolean)
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Using frmProcess As New Forms.xEBC750011
                    With frmProcess
                        .EnableProgramName = EnableProgramName
                        ' The dialog gets the object returned by CopyPropertyValues instead of
                        ' ProcessInfo itself, and that object's Id is then forced to 0 whatever Id
                        ' the filter carried.
                        .ProcessInfo = DirectCast(CLS_Reflection.CopyPropertyValues(Me.ProcessInfo), CLS_ButtonInfo)
                        .ProcessInfo.Id = 0
                        .ShowGeneralInfoGroup = Me.ShowGeneralInfoGroup

                        ' The grid is reloaded only when the dialog returns OK; Cancel leaves it
                        ' unchanged.
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then LoadDatasource()
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show($"AddBarLargeButtonItem_ItemClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

#End Region

#Region " Edit Options "

    Public Sub Edit()
        Edit(True)
    End Sub

    Public Sub Edit(EnableProgramName As Boolean)
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' Exit Sub inside Try still runs the Finally block, so the guard flag and cursor
                ' are restored even when no row is focused.
                If Not (ProcessGridView.RowCount > 0 AndAlso ProcessGridView.GetFocusedRow IsNot Nothing) Then
                    Exit Sub
                End If

                Using frmProcess As New Forms.xEBC750011
                    With frmProcess
                        .EnableProgramName = EnableProgramName
                        ' The focused row object itself is handed to the dialog, not a copy.
                        .ProcessInfo = DirectCast(ProcessGridView.GetFocusedRow, CLS_ButtonInfo)

                        If .ShowDialog = Windows.Forms.DialogResult.OK Then LoadDatasource()
                    End With
                End Using

            Catch ex As Exception
                MessageBox.Show($"ExportExcelBarLargeButtonItem_ItemClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region " Delete Options "

    Public Sub Delete()
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' Without a data source or a focused row the method leaves quietly, before the
                ' confirmation prompt.
                If ProcessGridControl.DataSource Is Nothing OrElse _
                   ProcessGridView.GetFocusedRow Is Nothing Then Exit Sub

                If MessageBox.Show("¿Confirma que desea borrar el proceso seleccionado?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Dim ProcessToDeleteInfo As CLS_ButtonInfo = TryCast(ProcessGridView.GetFocusedRow, CLS_ButtonInfo)
                    Dim Bus_Processes As New CLS_Button

                    If ProcessToDeleteInfo IsNot Nothing Then
                        With ProcessToDeleteInfo
                            ' Deletion is requested by saving the record with a negated Id: Id 42
                            ' is sent to Save as -42. An Id of 0 stays 0 under negation.
                            .Id *= -1
                        End With

                        Try
                            Bus_Processes.Save(ProcessToDeleteInfo)
                        Catch
                            ' If Save throws, the Id is negated back (-42 to 42) before
                            ' rethrowing, so the grid row keeps its original Id and the outer
                            ' Catch reports the error.
                            ProcessToDeleteInfo.Id *= -1
                            Throw
                        End Try
                        LoadDatasource()
                        ' LoadDatasource catches its own errors, so this success message appears
                        ' even when the reload after saving fails.
                        MessageBox.Show("Proceso borrado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"DeleteBarLargeButtonItem_ItemClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region " Preview Options "

    Public Sub Preview()
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")

                ' The preview prints the grid as it is displayed; no data is reloaded first.
                ProcessGridControl.ShowPrintPreview()

            Catch ex As Exception
                MessageBox.Show($"PreviewBarLargeButtonItem_ItemClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region " Export Options "

    Public Sub Export()
        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")

                ' The grid control itself is handed to the export helper rather than
                ' m_ProcessList.
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ProcessGridControl)

            Catch ex As Exception
                MessageBox.Show($"ExportBarLargeButtonItem_ItemClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region " Search Options "

    ''' <summary>
    ''' This only reopens the find panel; it neither checks nor changes bEnableEvents.
    ''' </summary>
    Public Sub Search()
        ProcessGridView.ShowFindPanel()
    End Sub

#End Region

#Region " DataSource Options "

    ''' <summary>
    ''' Unlike the other actions, this does not check bEnableEvents, so the guarded methods can call
    ''' it mid-action. It shows errors in a message box rather than throwing them, so callers carry
    ''' on after a failed load.
    ''' </summary>
    Public Sub LoadDatasource()
        Try
            SetProgramMessage("Obteniendo la información de las conexiones...")

            If ProcessInfo Is Nothing Then ProcessInfo = New CLS_ButtonInfo

            Dim Bus_Processes As New CLS_Button
            m_ProcessList = Bus_Processes.FindBy(ProcessInfo)
            ProcessGridControl.DataSource = m_ProcessList
            ' RefreshDataSource makes the grid re-read the list it is bound to.
            ProcessGridControl.RefreshDataSource()

        Catch ex As Exception
            MessageBox.Show($"LoadDatasource{ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region "Program Message "

    ''' <summary>
    ''' With no handler attached, raising the event does nothing; the guarded actions pass an empty
    ''' string in Finally to clear earlier text.
    ''' </summary>
    Private Sub SetProgramMessage(ByVal msg As String)
        RaiseEvent OnSetProgramMessage(msg)
    End Sub

    Public Delegate Sub OnSetProgramMessageEventHandler(ByVal msg As String)
    Public Event OnSetProgramMessage As OnSetProgramMessageEventHandler

#End Region

#Region "Selected Buttons "

    ''' <summary>
    ''' Walks the grid's selected row handles, skipping group rows and any row that is not a
    ''' CLS_ButtonInfo; with nothing selected it returns an empty list, never Nothing.
    ''' </summary>
    Public Function GetSelectedButtons() As List(Of CLS_ButtonInfo)
        Dim SelectedButtons As New List(Of CLS_ButtonInfo)
        For Each iRow As Integer In ProcessGridView.GetSelectedRows
            If ProcessGridView.IsGroupRow(iRow) Then Continue For
            Dim Button As CLS_ButtonInfo = TryCast(ProcessGridView.GetRow(iRow), CLS_ButtonInfo)
            If Button IsNot Nothing Then SelectedButtons.Add(Button)
        Next
        Return SelectedButtons
    End Function

#End Region

#End Region

End Class

End Namespace
