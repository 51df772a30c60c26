' Edits the special events attached to one book: it resolves the book, binds its name and
' description, and loads that book's event rows into an in-memory table shown in a grid. The Add,
' Edit, Accept, Cancel and Delete toolbar buttons change only that table, and EnableEditingControl
' and DisableEditingControl switch between the grid and an editing panel. Setup runs once, on the
' first activation, and is guarded by the shared flags bStart and bEnableEvents. Nothing is
' written to storage until Save calls EventsDataset.Update, and the parameter fields are edited
' through the xEBD120010 dialog.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.xBook


Public Class BookSpecialEventsForm2

#Region "Variables & Propiedades"

    ''' <summary>
    ''' Created in Activated and read by every toolbar handler through the grid; its Update in the
    ''' Save handler is the only write to storage in this form.
    ''' </summary>
    Private EventsDataset As CLS_BookDataset
    ''' <summary>
    ''' Set by Add and cleared by Accept or Cancel, so Cancel can tell a row appended by Add, which
    ''' it deletes, from an existing row, whose edits it only reverts.
    ''' </summary>
    Private bNewRow As Boolean
    Private m_Book As CLS_BookInfo
    Private m_BookId As Integer

    ''' <summary>
    ''' A caller may set this before showing the form; if it is left Nothing, Activated loads it
    ''' using BookId.
    ''' </summary>
    Public Property Book() As CLS_BookInfo
        Get
            Return m_Book
        End Get
        Set(ByVal value As CLS_BookInfo)
            m_Book = value
        End Set
    End Property

    ''' <summary>
    ''' Read only when Book is Nothing; it must then be greater than zero, or Activated raises an
    ''' error and the form is left unbound.
    ''' </summary>
    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get
        Set(ByVal value As Integer)
            m_BookId = value
        End Set
    End Property

#End Region

#Region "Form Events"

    ''' <summary>
    ''' bStart is cleared at once so later activations skip setup. bEnableEvents is held False while
    ''' setup runs and is restored in Finally, even when setup fails.
    ''' </summary>
    Private Sub BookSpecialEventsForm2_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Name
                    ' The form starts with the editing panel hidden and the grid and toolbar
                    ' usable.
                    DisableEditingControl()
                    Dim oBook As New CLS_Book

                    If Book Is Nothing Then
                        If BookId > 0 Then
                            SetProgramMessage("Obteniendo datos del book...")
                            Book = oBook.GetBook(BookId)
                        Else
                            Throw New Exception("No recibí los datos del book a editar.")
                        End If
                    End If

                    ' Bindings are added only after Book has been resolved, because they read
                    ' properties from it.
                    Me.NameTextEdit.DataBindings.Add("Text", Book, "Name")
                    Me.DescriptionTextEdit.DataBindings.Add("Text", Book, "Description")

                    ' The id is looked up by the name of the special-events book, and the rows are
                    ' filtered to this book; for a Book.Id of 7 the filter string is "BookId = 7".
                    Dim eventsId As Integer = oBook.GetId(New CLS_BookSpecialEvent().BookName)
                    EventsDataset = New CLS_BookDataset(eventsId, String.Format("BookId = {0}", Book.Id))
                    Dim EventsTable As DataTable = EventsDataset.HeaderTable
                    DetailGridControl.DataSource = EventsTable

                    ' These defaults link each row that tsbAdd appends to this book. An
                    ' EventTypeId of 0 is rejected by ActualConfigurationIsValid, so the user must
                    ' pick a type before Accept succeeds.
                    EventsTable.Columns("BookId").DefaultValue = Book.Id
                    EventsTable.Columns("ViewId").DefaultValue = 0
                    EventsTable.Columns("EventTypeId").DefaultValue = 0

                    ' In this table, column 0 is the stored value and column 1 is the display
                    ' text. The panel editor and the grid's repository editor both use this
                    ' mapping.
                    Dim oEvents As DataTable = BookSpecialEventInfo.GetAvailableEventTypesTable()

                    With EventTypeLookUpEdit
                        .DataBindings.Add("EditValue", EventsTable, "EventTypeId")

                        With .Properties
                            .DataSource = oEvents
                            .DisplayMember = oEvents.Columns(1).ColumnName
                            .ValueMember = oEvents.Columns(0).ColumnName
                        End With

                    End With

                    With RepositoryItemLookUpEdit1
                        .DataSource = oEvents
                        .DisplayMember = oEvents.Columns(1).ColumnName
                        .ValueMember = oEvents.Columns(0).ColumnName
                    End With

                    'Vamos a llenar el combo que contiene los nombres de las funciones especiales que ejecutan cada uno de los 
                    'eventos.
                    Dim oEventsFunctions As DataTable = BookEventHandlers.GetAvailableHandlers(CInt(LORVAVEX.EVRERA.[GLOBAL].CONFIG.LicenseCode))

                    'Realizamos los databindings necesarios para el lookupEdit de funcion especial.
                    With SpecialFunctionLookUpEdit
                        ' Every panel editor binds to the same EventsTable through the form's
                        ' BindingContext, so they share one binding manager and edit the same
                        ' current row.
                        .DataBindings.Add("EditValue", EventsTable, "xBookDelegateName")

                        With .Properties
                            .DataSource = oEventsFunctions
                            .DisplayMember = oEventsFunctions.Columns(1).ColumnName
                            ' Both the display member and the value member are column 1, so
                            ' xBookDelegateName stores the handler's displayed text and not its
                            ' column-0 value.
                            .ValueMember = oEventsFunctions.Columns(1).ColumnName
                        End With


                    End With

                    'Realizamos los databindings necesarios para el control que permite editar los parametros de entrada y salida serializados.
                    InParametersButtonEdit.DataBindings.Add("EditValue", EventsTable, "InParameters")
                    OutParametersButtonEdit.DataBindings.Add("EditValue", EventsTable, "OutParameters")

                Catch ex As Exception
                    ' Errors are shown and not rethrown, so the form stays open with whatever
                    ' bindings were made before the failure.
                    MessageBox.Show($"EC200030_Activated: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Toolstrip events"

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click

        Try
            If DetailGridControl.DataSource IsNot Nothing Then
                Dim oDataTable As DataTable = CType(DetailGridControl.DataSource, DataTable)
                ' The new row is added to the table immediately, before any validation, so Cancel
                ' must delete it explicitly.
                oDataTable.Rows.Add(oDataTable.NewRow)
                ' Moves the grid's focus to the appended row, which is the row Cancel later
                ' removes by its focused index.
                DetailGridView.MoveLast()
                bNewRow = True
                EnableEditingControl()
            Else
                MessageBox.Show("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
            End If
        Catch ex As Exception
            MessageBox.Show($"tsbAdd_Click: {ex.Message}")
        End Try
    End Sub


    Private Sub tsbCancel_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click

        Try
            ' Reverts uncommitted editor values on the shared current row before deciding whether
            ' to delete it.
            EventTypeLookUpEdit.DataBindings("EditValue").BindingManagerBase.CancelCurrentEdit()
            SpecialFunctionLookUpEdit.DataBindings("EditValue").BindingManagerBase.CancelCurrentEdit()

            ' Only a row created by Add is deleted; cancelling an edit of an existing row only
            ' reverts its values.
            If bNewRow AndAlso DetailGridView.DataSource IsNot Nothing AndAlso DetailGridView.DataRowCount > 0 Then
                DetailGridView.DeleteRow(DetailGridView.GetFocusedDataSourceRowIndex())
            End If

            bNewRow = False
            DisableEditingControl()

        Catch ex As Exception
            MessageBox.Show($"ServiceIsProcesed: {ex.Message}")
        End Try
    End Sub


    ''' <summary>
    ''' Commits and leaves editing mode only when validation passes; otherwise the panel stays open
    ''' with the invalid values.
    ''' </summary>
    Private Sub tsbAccept_Click(sender As Object, e As EventArgs) Handles tsbAccept.Click
        Try

            If DetailGridControl.DataSource IsNot Nothing Then

                If ActualConfigurationIsValid() Then
                    ' EndCurrentEdit pushes the editor values into the DataTable row, which still
                    ' stays in memory until Save.
                    EventTypeLookUpEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
                    SpecialFunctionLookUpEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
                    InParametersButtonEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
                    OutParametersButtonEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
                    bNewRow = False
                    DisableEditingControl()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show($"ServiceIsProcesed: {ex.Message}")
        End Try
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click

        Try

            ' Edit mode is entered only when a row exists to edit.
            If DetailGridControl.DataSource IsNot Nothing AndAlso DetailGridView.DataRowCount > 0 Then
                EnableEditingControl()
            End If

        Catch ex As Exception
            MessageBox.Show($"tsbEdit_Click: {ex.Message}")
        End Try
    End Sub


    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click

        Try
            If DetailGridView.DataSource IsNot Nothing AndAlso DetailGridView.DataRowCount > 0 Then
                ' The removal reaches storage only when Save runs EventsDataset.Update.
                If MessageBox.Show("¿Confirma que desea eliminar el registro actual?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    DetailGridView.DeleteRow(DetailGridView.GetFocusedDataSourceRowIndex())
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"tsbDelete_Click: {ex.Message}")
        End Try
    End Sub

#End Region

#Region "RibbonControl Events"

    ''' <summary>
    ''' Writes every pending change to the table and then closes the form. If the write fails, the
    ''' error is shown and the form stays open with its changes kept.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick

        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                EventsDataset.Update()
                MessageBox.Show("Configuración guardada correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Close()
            Catch ex As Exception
                MessageBox.Show($"SaveBarButtonItem_ItemClick: {ex.Message}")
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Editing Controls"

    ''' <summary>
    ''' Seeds the dialog with the current text and copies its result back only on OK. The new text
    ''' reaches the row through the binding when Accept ends the edit.
    ''' </summary>
    Private Sub InParametersButtonEdit_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles InParametersButtonEdit.ButtonPressed
        Try

            Using frm As New xEBD120010

                With frm
                    .BookId = Book.Id

                    If Not String.IsNullOrEmpty(InParametersButtonEdit.Text) Then
                        .ParametersTextEdit.Text = InParametersButtonEdit.Text
                    End If

                    .ShowDialog()

                    If .DialogResult = DialogResult.OK Then
                        InParametersButtonEdit.Text = .ParametersTextEdit.Text
                    End If
                End With

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This dialog opens on a click on the control, whereas the input-parameter dialog opens on a
    ''' button press.
    ''' </summary>
    Private Sub OutParametersButtonEdit_Click(sender As Object, e As EventArgs) Handles OutParametersButtonEdit.Click
        Try
            Using frm As New xEBD120010
                With frm
                    .BookId = Book.Id
                    ' We set the output parameters flag  (thus, we are editing output parameters) 
                    .m_OutParameters = True

                    If Not String.IsNullOrEmpty(OutParametersButtonEdit.Text) Then
                        .ParametersTextEdit.Text = OutParametersButtonEdit.Text
                    End If
                    .ShowDialog()

                    If .DialogResult = DialogResult.OK Then
                        OutParametersButtonEdit.Text = .ParametersTextEdit.Text
                    End If

                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region


#Region "Methods"

    ''' <summary>
    ''' While editing, only the panel is usable, so the current row cannot change mid-edit; Accept
    ''' or Cancel restore the main interface.
    ''' </summary>
    Private Sub EnableEditingControl()
        'Make visible the editing parent panel.
        EditControlPanelControl.Visible = True
        EditControlPanelControl.Enabled = True

        'Disable the main user interface.
        RibbonControl.Enabled = False
        ParentPanelControl.Enabled = False
        DetailGridControl.Enabled = False
        MainDetailToolStrip.Enabled = False
    End Sub

    Private Sub DisableEditingControl()
        'Make invisible the editing parent panel.
        EditControlPanelControl.Visible = False
        EditControlPanelControl.Enabled = False

        'Enable the main user interface.
        RibbonControl.Enabled = True
        ParentPanelControl.Enabled = True
        DetailGridControl.Enabled = True
        MainDetailToolStrip.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the event type and then the handler, in that order. On the first failure it shows a
    ''' message, focuses the offending control and returns False.
    ''' </summary>
    Private Function ActualConfigurationIsValid() As Boolean
        Try
            'Verify if some event type was selected.
            If Not (EventTypeLookUpEdit.EditValue IsNot Nothing AndAlso IsNumeric(EventTypeLookUpEdit.EditValue)) OrElse Not (CInt(EventTypeLookUpEdit.EditValue) > 0) Then
                MessageBox.Show("Debe seleccionar un tipo de evento.")
                EventTypeLookUpEdit.Focus()
                Return False
            End If

            ' A Nothing value becomes an empty string through CStr, so an unselected handler fails
            ' here.
            If String.IsNullOrEmpty(CStr(SpecialFunctionLookUpEdit.EditValue)) Then
                MessageBox.Show("Debe seleccionar la función que utilizará al dispararse el evento.")
                SpecialFunctionLookUpEdit.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
            ' No Return follows the Catch, so an exception makes the function return the Boolean
            ' default, False, which keeps Accept from committing.
            MessageBox.Show($"ActualConfigurationIsValid: {ex.Message}")
        End Try
    End Function

#End Region

End Class
