' Edits one alert configuration in a dialog. On load, a process lookup is filled from button
' records, and the editors take the values of any configuration assigned beforehand. Saving
' validates the editors, copies them back into that same configuration object and passes it to the
' business layer, closing the form on a positive result. A separate button opens a
' process-creation dialog with program and section preset. Every handler checks the shared
' bEnableEvents flag and restores it in Finally, so clicks made while a handler is running are
' ignored.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports DevExpress.XtraEditors

Namespace eBook.Forms
Public Class xEBC980010
    Private IsNewProcess As Boolean = False
    Private m_AlertasConfigBAL As CLS_AlertasConfigBAL
    Private ProcessInfo As List(Of CLS_ButtonInfo)
    Private FrmProcess As xEBC990010
    Private m_AlertasConfigInfo As CLS_AlertasConfigInfo
    ''' <summary>
    ''' Assign this before the form loads to edit an existing configuration; if it is still Nothing
    ''' at load time, a blank one is created, so Save always has an object to fill.
    ''' </summary>
    Property AlertasConfigInfo() As CLS_AlertasConfigInfo
        Get
            Return m_AlertasConfigInfo
        End Get
        Set(ByVal value As CLS_AlertasConfigInfo)
            m_AlertasConfigInfo = value
        End Set
    End Property

    Private Sub xEBC980010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loading proceeds only when bStart and bEnableEvents are both True; both are cleared
        ' while loading and set back to True in Finally, even after an exception.
        If Not bStart Then Exit Sub
        bStart = False
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        FormNameBarStaticItem.Caption = Me.Name
        SetProgramMessage("Obteniendo informacion de las alertas...")
        Cursor = Cursors.WaitCursor
        Try
            Dim oButtonBAL As New CLS_Button
            ProcessInfo = oButtonBAL.FindBy(New CLS_ButtonInfo)
            ' The lookup stores each item's Id and shows its Prompt, so EditValue holds a process
            ' Id rather than the displayed text.
            ProcesosLookUpEdit.Properties.DataSource = ProcessInfo
            ProcesosLookUpEdit.Properties.ValueMember = "Id"
            ProcesosLookUpEdit.Properties.DisplayMember = "Prompt"
            ProcesosLookUpEdit.Properties.BestFit()

            If m_AlertasConfigInfo Is Nothing Then
                m_AlertasConfigInfo = New CLS_AlertasConfigInfo()
            Else
                With m_AlertasConfigInfo
                    TituloTextEdit.Text = .Titulo
                    ' Setting EditValue to the stored Id selects the matching process already
                    ' bound above.
                    ProcesosLookUpEdit.EditValue = .IdProceso
                    InstruccionesTextEdit.Text = .Instrucciones
                    ValorTextEdit.Text = .Valor
                    ActivoCheckEdit.Checked = .Activo
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bStart = True
            bEnableEvents = True
            SetProgramMessage("")
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        SetProgramMessage("Agregando informacion...")
        Try
            If FormIsValid() Then

                ' Text values are trimmed before being stored, so a title of "  Alta  " is saved
                ' as "Alta".
                With m_AlertasConfigInfo
                    .Activo = ActivoCheckEdit.Checked
                    .IdProceso = ProcesosLookUpEdit.EditValue
                    .Instrucciones = InstruccionesTextEdit.Text.Trim
                    .Titulo = TituloTextEdit.Text.Trim
                    .Valor = ValorTextEdit.Text.Trim
                End With


                m_AlertasConfigBAL = New CLS_AlertasConfigBAL
                Dim code As Integer = m_AlertasConfigBAL.Save(m_AlertasConfigInfo)
                ' A Save result below 1 leaves the form open with no message; Finally still
                ' re-enables events and clears the status text.
                If code < 1 Then Exit Sub
                MessageBox.Show("Configuracion guardada.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub
    Private Sub CreateProcessSimpleButton_Click(sender As Object, e As EventArgs) Handles CreateProcessSimpleButton.Click
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        SetProgramMessage("Agregando informacion...")
        Try

            IsNewProcess = True
            FrmProcess = New xEBC990010

            With FrmProcess
                ' Program and section are fixed and made read-only, so the new process is created
                ' under those values; the dialog is disposed once ShowDialog returns.
                .CtrL_ButtonConfig.ProgramComboBoxEdit.Text = "Minetra"
                .CtrL_ButtonConfig.ProgramComboBoxEdit.Properties.ReadOnly = True
                .CtrL_ButtonConfig.SeccionComboBoxEdit.Text = "Alertas"
                .CtrL_ButtonConfig.SeccionComboBoxEdit.Properties.ReadOnly = True
                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first empty field, so only one message is shown per
    ''' attempt; after a caught failure the function ends without Return and yields False.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try

            If String.IsNullOrWhiteSpace(TituloTextEdit.Text) Then Throw New Exception("Debe especificar el titulo de la alerta.")
            If String.IsNullOrWhiteSpace(ValorTextEdit.Text) Then Throw New Exception("Debe especificar el valor de la alerta.")
            If String.IsNullOrWhiteSpace(InstruccionesTextEdit.Text) Then Throw New Exception("Debe especificar instrucciones para la alerta.")
            If ProcesosLookUpEdit.EditValue Is Nothing Then Throw New Exception("Debe especificar el proceso para la alerta.")

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Function

End Class
End Namespace
