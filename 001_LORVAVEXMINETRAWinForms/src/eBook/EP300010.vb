' Updates a virtual book while showing a progress bar and an elapsed-time clock. On its first
' activation the window reads the book id from session variables and then starts two foreground
' threads. One loops once per second, advancing the bar and the clock. The other validates the
' book, runs the update and reports through message boxes marshalled to the window's thread. The
' update thread aborts the clock thread, sets DialogResult to OK only on success, and closes the
' window. SessionId must be set before activation for the session value to count.
Imports System.ComponentModel

Namespace eBook
Public Class EP300010
    ''' <summary>
    ''' Book to update: the constructor sets it, and a BOOK_ID session variable can override it
    ''' before the update thread starts.
    ''' </summary>
    Private m_bookId As Integer
    Private trdProgress As System.Threading.Thread
    Private trdProcess As System.Threading.Thread
    ''' <summary>
    ''' Elapsed-time counters, written only by the clock thread.
    ''' </summary>
    Private Seconds As Int32
    Private Minutes As Int32
    Private Hours As Int32
    ''' <summary>
    ''' bInicio makes the start-up run on the first activation only; bContinua keeps it from
    ''' re-entering while it runs.
    ''' </summary>
    Private bContinua As Boolean = True
    Private bInicio As Boolean = True
    ''' <summary>
    ''' Prefix of the session variable names, giving the key ACT_BV.BOOK_ID.
    ''' </summary>
    Private Const ModuleName As String = "ACT_BV."
    Public Delegate Sub SetTextCallback([text1] As String)
    Public Delegate Sub SetTextCallback2([val1] As Int32)
    Private m_SessionId As String = ""

    Public Sub New(ByVal BookId As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada InitializeComponent().
        m_bookId = BookId
    End Sub

    Public WriteOnly Property SessionId As String
        Set
            m_SessionId = Value
        End Set
    End Property

    Private Sub EP300010_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If bInicio Then
            bInicio = False
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor paint before the session lookup, which runs on this
                    ' thread.
                    Application.DoEvents()
                    loadSessionVariables()
                    trdProgress = New System.Threading.Thread(AddressOf Me.ThreadTask)
                    ' As a foreground thread it would keep the process alive on its own, so
                    ' UpdateBookVirtual aborts it when it finishes.
                    trdProgress.IsBackground = False
                    trdProgress.Name = "FakeProgress"
                    trdProgress.Start()

                    trdProcess = New System.Threading.Thread(AddressOf Me.UpdateBookVirtual)
                    trdProcess.IsBackground = False
                    trdProcess.Name = "UpdateProcess"
                    trdProcess.Start()
                Catch ex As Exception
                    MessageBox.Show("Error en la función EP300010_Activated(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' Runs right after both threads start, not when the update ends.
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub

    Private Sub EP300010_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub


    Private Sub UpdateBookVirtual()
        Dim Result As DialogResult = DialogResult.None
        Try
            setLblMensajeOrg("Validando el book solicitado...")
            Application.DoEvents()
            If m_bookId > 0 Then
                ' Tengo el book id
                Dim book_virtual As CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual
                Dim bookFind As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                bookFind.Id = m_bookId
                bookFind.IsVirtualBook = True
                ' A null or empty result takes the last Else branch, whose message treats the book
                ' as non-virtual or deleted.
                Dim m_book = (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).SimpleHelp_FindBy(bookFind)
                If Not IsNothing(m_book) AndAlso m_book.Count > 0 Then
                    ' Es un book y es virtual
                    setLblMensajeOrg("Obteniendo la configuración del book virtual...")
                    Application.DoEvents()
                    book_virtual = New CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual(m_bookId)
                    setLblMensajeOrg("Actualizando " & m_book(0).Name & "...")
                    Application.DoEvents()
                    ' A return of zero or more counts as success; a negative one shows the failure
                    ' message and leaves Result as None.
                    If CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual.UpdateVirtualBook(m_bookId) >= 0 Then
                        Result = DialogResult.OK ' Para que funciones start_fast
                        Application.DoEvents()
                        If Not IsNothing(trdProgress) AndAlso trdProgress.IsAlive Then
                            ' Stops the clock before the success message, so the time shown stays
                            ' at the update's duration while the box is open.
                            trdProgress.Abort()
                        End If
                        ShowMessage("Book Actualizado correctamente.", "Información",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Application.DoEvents()
                    Else
                        ShowMessage("Ocurrió un problema por lo cual el book virtual no pudo actualizarse.", "Información",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    ShowMessage("El Book especificado no es un book virtual o ha sido borrado.", "Información",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ShowMessage("No especificó el book virtual a actualizar.", "Importante",
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Close()
            End If
        Catch ex As Exception
            setLblMensajeOrg(ex.Message)
            ShowMessage("Error en la función EP300010.UpdateBookVirtual(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not IsNothing(trdProgress) AndAlso trdProgress.IsAlive Then
                trdProgress.Abort()
            End If
            Cursor = Cursors.Default
            ' The result ends the window's ShowDialog: only now, once the update no longer needs the window, which its
            ' caller then disposes.
            Me.DialogResult = Result
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A message of UpdateBookVirtual, shown on the window's thread: under Mono a window that a worker thread opens
    ''' can crash the runtime while the program's windows paint (see README).
    ''' </summary>
    Private Sub ShowMessage(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon)
        ' Invoke is synchronous, so the update thread waits here until the user dismisses the box.
        Me.Invoke(New Action(Sub() MessageBox.Show(text, caption, buttons, icon)))
    End Sub
    Private Sub ThreadTask()
        Dim ProgTemp As Int32
        Dim Progreso As Int32
        Dim rand As New System.Random()

        ' Never exits on its own; the thread ends only when UpdateBookVirtual aborts it.
        While True
            ' The step is a fiftieth of the range, so the bar restarts from 0 about every 50
            ' seconds. With Maximum 100 it moves 2 per tick and wraps after reaching 100. With
            ' Maximum 0 the fallback step of 200 always exceeds it, so the value stays 0.
            If pgbActualiza.Maximum > 0 Then
                ProgTemp = CInt(pgbActualiza.Maximum / 50)
            Else
                ProgTemp = 200
            End If
            Progreso = pgbActualiza.Value + ProgTemp
            If Progreso > pgbActualiza.Maximum Then
                Progreso = 0
            End If
            setPgbActValueOrg(Progreso)
            Seconds += 1
            ' One increment per loop pass, that is per second of Sleep; after 3725 passes the
            ' label reads 01:02:05.
            If Seconds >= 60 Then
                Seconds = 0
                Minutes += 1
                If Minutes >= 60 Then
                    Minutes = 0
                    Hours += 1
                End If
            End If
            setLblTimeOrg(Format(Hours, "0#") & ":" & Format(Minutes, "0#") & ":" & Format(Seconds, "0#"))
            If pgbActualiza.Maximum > 0 Then
            End If
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
        End While
    End Sub
    Private Sub loadSessionVariables()
        Try
            ' Only a positive numeric session id is looked up; anything else keeps the
            ' constructor's book id.
            If Not IsNothing(m_SessionId) AndAlso m_SessionId.Trim <> "" AndAlso IsNumeric(m_SessionId) AndAlso CInt(m_SessionId) > 0 Then
                Dim Session As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(m_SessionId)
                If Session.getSessionId <> 0 Then
                    Dim isNull As Boolean
                    Dim ValTemp As String = Session.getVar(ModuleName & "BOOK_ID", isNull)
                    ' A non-empty value replaces the book id through implicit conversion from
                    ' String; a non-numeric value throws and is reported by the handler below.
                    If ValTemp.Length > 0 Then
                        m_bookId = ValTemp
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función frmCatalogo.loadSessionVariables(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub setLblTime([text1] As String)
        Me.lblTime.Text = [text1]
    End Sub
    Private Sub setLblMensaje([text1] As String)
        Me.lblMensaje.Text = [text1]
    End Sub
    Private Sub setPgbActValue([val1] As Int32)
        Me.pgbActualiza.Value = [val1]
    End Sub

    ''' <summary>
    ''' Each Org wrapper runs its setter on the window's thread and blocks the caller until it
    ''' finishes, so the clock and update threads can call them directly.
    ''' </summary>
    Private Sub setLblTimeOrg([text1] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.lblTime.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setLblTime)
            Me.Invoke(d, New Object() {[text1]})
        Else
            setLblTime([text1])
        End If
    End Sub
    Private Sub setLblMensajeOrg([text1] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.lblMensaje.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf setLblMensaje)
            Me.Invoke(d, New Object() {[text1]})
        Else
            setLblMensaje([text1])
        End If
    End Sub
    Private Sub setPgbActValueOrg([val1] As Int32)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.pgbActualiza.InvokeRequired Then
            Dim d As New SetTextCallback2(AddressOf setPgbActValue)
            Me.Invoke(d, New Object() {[val1]})
        Else
            setPgbActValue([val1])
        End If
    End Sub
End Class
End Namespace
