' Runs the ribbon commands of the signature-cycle form: closing the cycle for checked documents,
' running a process configured on a button, and launching batch signing. Each command reads the
' subset grid (SubSetGridView) and its check-mark selection (TempGridCheckMarksSelection). It uses
' the checked rows when there are any, and otherwise the focused row or the whole grid. The flag
' bEnableEvents stops two guarded handlers from overlapping, and it is reset in their Finally
' blocks. After work that changes data, the grid is reloaded by raising UpdateBarButtonItem's
' click or by calling SubsetWinForms.LoadDataSource.
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraBars

Namespace eBOOK.Forms

    Partial Public Class xEBC560013

#Region "Declaraciones"

        'Datasets

#End Region

#Region "Terminar Ciclo"

        ''' <summary>
        ''' Closes the signature cycle. With checked rows, it runs the cycle's terminal stored
        ''' procedure once per checked row, filling the procedure's parameters from same-named grid
        ''' columns. With no checked rows but a non-empty grid, it hands off to
        ''' EjecutaProcesoTerminal instead.
        ''' </summary>
        Private Sub TerminarCicloBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles TerminarCicloBarButtonItem.ItemClick

            ' bEnableEvents works as a re-entrancy guard. A click that arrives while another
            ' guarded handler is running is ignored. Every Exit Sub inside the Try still passes
            ' through Finally, so the flag is always turned back on.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim NumSeleccion As Integer = 0

                    Dim Prd As New CLS_ProceduresDbInfo
                    Dim ProgramParametersList As New List(Of CLS_ProgramParametersInfo)
                    ' The checked-row path only runs when at least one check mark is set.
                    ' Otherwise the fallback below runs only if the grid has rows, so an empty
                    ' grid does nothing but refresh.
                    If TempGridCheckMarksSelection.SelectedCount > 0 Then


                        SetProgramMessage("Sacamos el nombre de la columna del id")
                        ' ColumnByFieldName returns Nothing when the grid has no "Validado"
                        ' column. The next dereference then throws, and the Catch block shows the
                        ' error.
                        Dim ColumnaIdGrid = SubSetGridView.Columns.ColumnByFieldName("Validado")

                        ' All checked rows are validated before any procedure runs. A single row
                        ' with Validado = False stops the whole batch, so none of the rows are
                        ' processed.
                        For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                            If DirectCast(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView)(ColumnaIdGrid.FieldName) = False Then
                                MessageBox.Show("Se seleccionó al menos un documento que no ha sido validado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        Next
                        ' The cycle stores the identifier of its terminal procedure. That one
                        ' identifier loads both the procedure's definition (Prd, which supplies
                        ' its name) and its parameter list.
                        Dim ProgramPrd As Integer = m_CicloFirmasInfo.ProcesoTerminalCiclo

                        Dim PrdBAL As New CLS_ProceduresDbBAL
                        Dim ProgramParametersBAL As New CLS_ProgramParametersBAL

                        Prd = PrdBAL.GetEntityObjects(ProgramPrd)
                        ProgramParametersList = ProgramParametersBAL.GetEntityObjectsList(ProgramPrd)

                        For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1

                            ' A fresh parameter table is built for each row, so values never carry
                            ' over from one document to the next.
                            Dim hshpars As New System.Collections.Hashtable

                            For Each Prmtr As CLS_ProgramParametersInfo In ProgramParametersList

                                For Each gcol As DevExpress.XtraGrid.Columns.GridColumn In SubSetGridView.Columns

                                    ' The first character of the parameter name is dropped, and
                                    ' the rest is compared case-insensitively with each column's
                                    ' field name. For example, a parameter "pIdDoc" matches a
                                    ' column "IdDoc" and receives that row's value under the full
                                    ' name "pIdDoc". Parameters with no matching column are simply
                                    ' not passed.
                                    If Prmtr.Name.ToUpper.Substring(1, Prmtr.Name.Length - 1) = gcol.FieldName.ToUpper Then
                                        hshpars.Add(Prmtr.Name, DirectCast(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView)(gcol.FieldName))
                                    End If
                                Next
                            Next
                            ' The procedure name is built as "usp_" plus Prd.Name, so a name
                            ' "CierraCiclo" executes "usp_CierraCiclo". Rows are executed one at a
                            ' time. If one fails, the rows before it are already executed, and the
                            ' loop stops at the Catch.
                            SqlHelper.ExecuteStoredProcedure(String.Format("usp_{0}", Prd.Name), hshpars, CONFIG.SystemConnectionString, 0)

                            NumSeleccion += 1
                        Next

                        ' NumSeleccion only falls short of SelectedCount when an exception leaves
                        ' the loop, and in that case control is already in Catch. So the success
                        ' message appears exactly when every row's procedure ran.
                        If TempGridCheckMarksSelection.SelectedCount = NumSeleccion Then
                            MessageBox.Show("Proceso terminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    Else

                        If SubSetGridView.RowCount > 0 Then
                            EjecutaProcesoTerminal()
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("ExecuteProcedureBarButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    ' The flag is restored before the refresh click, so the update is raised while
                    ' events are enabled again.
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                    UpdateBarButtonItem.PerformClick()
                End Try
            End If
        End Sub

#End Region

#Region "Ejecutar Proceso"

        ''' <summary>
        ''' Runs the process configured on the clicked ribbon button. It first saves editable grid
        ''' data, then builds a parameter table from the button's space-separated parameter string,
        ''' executes the process, and reloads the grid when needed. Unlike the other handlers, this
        ''' one does not check or change bEnableEvents.
        ''' </summary>
        Private Sub ProcessesButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

            Me.Cursor = Cursors.WaitCursor
            Try
                'Guardando la información en base de datos
                If Not m_Subset Is Nothing Then
                    If m_Subset.AllowEditOnGrid Then
                        SetProgramMessage("Guardando la información en base de datos...")
                        ' Moving focus to the ribbon takes it off the grid, so a cell that is
                        ' still being edited loses focus before SaveData runs.
                        RibbonControl.Focus()
                        SubsetWinForms.SaveData()
                    End If
                End If
                '-----------------------------------------------------------

                Dim currentButton As BarButtonItem = DirectCast(e.Item, BarButtonItem)
                ' The button's Tag must hold a CLS_ButtonInfo. Any exception in this method ends
                ' it with a message, and the Finally cleanup runs.
                Dim CurrentButtonInfo As CLS_ButtonInfo = DirectCast(currentButton.Tag, CLS_ButtonInfo)

                '----------------------------------------------------------------------------------------
                'Busca y ejecuta el recurso
                If Not (m_Subset Is Nothing) Then
                    ' Keys are the parameter tokens (or names) and values are what the process
                    ' receives. Hashtable.Add throws on a repeated key, so a token that appears
                    ' twice ends the method through Catch.
                    Dim ProcessParameters As New Hashtable

                    SetProgramMessage("Cargando los parametros...")
                    Dim LocalParameters() As String
                    If CurrentButtonInfo.ProcessType = CLS_ButtonInfo.eType.ExecutableFile Then
                        ' Executable buttons take their tokens from ExeParameters, and all others
                        ' from MinetraParameters. Splitting on single spaces turns repeated spaces
                        ' into empty tokens, which the IsNullOrEmpty check below skips.
                        LocalParameters = CurrentButtonInfo.ExeParameters.Trim.Split(" ")
                    Else
                        LocalParameters = CurrentButtonInfo.MinetraParameters.Trim.Split(" ")
                    End If

                    If Not (LocalParameters Is Nothing) Then
                        If LocalParameters.Count > 0 Then
                            Dim i As Integer = 0
                            For Each LocalParameter As String In LocalParameters
                                If Not String.IsNullOrEmpty(LocalParameter) Then
                                    ' Tokens are matched trimmed and in upper case, but they are
                                    ' stored under their original text. For example, "&usr"
                                    ' matches "&USR" and is added under the key "&usr" with the
                                    ' login as its value.
                                    Select Case LocalParameter.Trim.ToUpper
                                        Case "&USR"
                                            ProcessParameters.Add(LocalParameter, gUsuario.Login)
                                        Case "&PASS"
                                            ProcessParameters.Add(LocalParameter, gUsuario.Password)
                                        Case "&SESSIONID"
                                            ' "&SESSIONID" passes the integer returned by
                                            ' getSessionId, not text taken from the grid.
                                            Dim varsession As New BusinessLayer.CLS_SESS_VARS

                                            Dim result As Integer = varsession.getSessionId()

                                            ProcessParameters.Add(LocalParameter, result)

                                        ' A1 and A2 are passed through as literals, with the token
                                        ' as both key and value.
                                        Case "A1", "A2"
                                            ProcessParameters.Add(LocalParameter, LocalParameter)
                                        Case Else
                                            ' A token without "=" names a grid column. A leading
                                            ' "&" marks that the key should keep the "&", while
                                            ' the column lookup uses the name without it. For
                                            ' example, "&Folio" reads column Folio and is stored
                                            ' under the key "&Folio", and "Folio" is stored as
                                            ' "Folio".
                                            If Not LocalParameter.Contains("=") Then
                                                Dim PasarNombre As Boolean
                                                PasarNombre = InStr(LocalParameter, "&") > 0
                                                LocalParameter = LocalParameter.Replace("&", "")
                                                If m_Subset.MultiSelect = True Then
                                                    ' In multi-select mode, the parameter is added only
                                                    ' when the grid's DataTable has the column. Once
                                                    ' that holds, it is added even if no rows are
                                                    ' checked, and then its value is an empty string.
                                                    If Not String.IsNullOrEmpty(LocalParameter) AndAlso DirectCast(SubsetGridControl.DataSource, DataTable).Columns.Contains(LocalParameter) Then
                                                        Dim SelectedValuesString As String = ""
                                                        For k As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                                            Dim varSelectedvalue As DataRowView = TempGridCheckMarksSelection.GetSelectedRow(k)

                                                            If Not String.IsNullOrEmpty(LocalParameter) AndAlso Not varSelectedvalue Is Nothing AndAlso varSelectedvalue.Row.Table.Columns.Contains(LocalParameter) AndAlso Not IsDBNull(varSelectedvalue(LocalParameter)) Then
                                                                ' The values of the checked rows are joined with
                                                                ' commas, skipping DBNull. For example, checked rows
                                                                ' with Folio 10, NULL and 12 give "10,12".
                                                                SelectedValuesString &= IIf(String.IsNullOrEmpty(SelectedValuesString), varSelectedvalue(LocalParameter), String.Format(",{0}", varSelectedvalue(LocalParameter)))
                                                            End If
                                                        Next
                                                        ProcessParameters.Add(IIf(PasarNombre, String.Format("&{0}", LocalParameter), LocalParameter), SelectedValuesString)
                                                    End If
                                                Else
                                                    Dim SelectedValue As System.Data.DataRow
                                                    SelectedValue = SubSetGridView.GetFocusedDataRow()
                                                    ' In single-select mode, only the focused row is
                                                    ' used. The parameter is left out entirely when that
                                                    ' row is missing, lacks the column, or holds DBNull.
                                                    If Not String.IsNullOrEmpty(LocalParameter) AndAlso Not SelectedValue Is Nothing AndAlso SelectedValue.Table.Columns.Contains(LocalParameter) AndAlso Not IsDBNull(SelectedValue(LocalParameter)) Then
                                                        ProcessParameters.Add(IIf(PasarNombre, String.Format("&{0}", LocalParameter), LocalParameter), SelectedValue(LocalParameter))
                                                    End If
                                                End If
                                            Else
                                                ' A token containing "=" holds semicolon-separated
                                                ' Name=Value pairs, for example
                                                ' "p1=&Folio;p2=Cuenta". Each pair becomes one
                                                ' parameter named by the text before its "=".
                                                Dim ProcessVarables As String() = Split(LocalParameter, ";")

                                                If Not ProcessVarables Is Nothing AndAlso ProcessVarables.Count > 0 Then
                                                    Dim ReportParameters As List(Of CLS_ReportQuestionInfo) = New List(Of CLS_ReportQuestionInfo)

                                                    'Reportes contables - toma de parametros
                                                    If CurrentButtonInfo.MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.Reporte Then
                                                        Dim ReportBal As New CLS_ReportBAL
                                                        ReportParameters = ReportBal.GetReportVariables(CurrentButtonInfo.OptionTypeId)

                                                        ' For report buttons, the number of pairs must equal
                                                        ' the number of report variables defined for
                                                        ' OptionTypeId. A mismatch throws, and Catch reports
                                                        ' it before anything runs.
                                                        If Not ReportParameters.Count = ProcessVarables.Length Then
                                                            Throw New Exception("Los parametros del reporte no coinciden.")
                                                        End If
                                                    End If

                                                    'Definicion Variables Entorno
                                                    Dim Varibles As String = String.Empty

                                                    ' ReportParameters stays an empty list for buttons
                                                    ' that are not reports. In that case Varibles stays
                                                    ' empty, and every pair takes its value from the
                                                    ' grid.
                                                    If Not ReportParameters Is Nothing AndAlso ReportParameters.Count > 0 Then
                                                        ' The environment-variable code comes from the
                                                        ' first report variable, which matches the first
                                                        ' pair of the token, so one code covers the whole
                                                        ' token.
                                                        Select Case ReportParameters(0).EnvironmentVariable
                                                            ' Each EnvironmentVariable code picks a value from
                                                            ' the current user or the clock. Code 0 and any
                                                            ' unlisted code leave Varibles empty, so the pair
                                                            ' falls back to the grid lookup.
                                                            Case 2
                                                                Varibles = gUsuario.Password
                                                            Case 3
                                                                Varibles = Now.ToString()
                                                            Case 5
                                                                Varibles = gUsuario.Iniciales
                                                            Case 6
                                                                Varibles = gUsuario.Iniciales
                                                            Case 7
                                                                Varibles = gUsuario.Login
                                                            Case 4
                                                                Varibles = gUsuario.Nombre
                                                            Case 1
                                                                Varibles = gUsuario.IniSesion
                                                            Case 0
                                                                Varibles = String.Empty
                                                        End Select
                                                    End If

                                                    For Each ProcessVarable As String In ProcessVarables
                                                        ' The name is the text before the first "=" and the
                                                        ' value is the text after it. For example,
                                                        ' "p1=&Folio" gives name "p1" and value "&Folio". A
                                                        ' pair with no "=" (such as the empty piece after a
                                                        ' trailing ";") makes InStr return 0, so
                                                        ' Substring(0, -1) throws.
                                                        Dim ProcessVariableName As String = ProcessVarable.Substring(0, InStr(ProcessVarable, "=") - 1)
                                                        Dim ProcessVariableValue As String = ProcessVarable.Substring(InStr(ProcessVarable, "="))


                                                        ' The environment value goes to the first pair only.
                                                        ' Clearing Varibles afterwards sends every later
                                                        ' pair through the grid-column lookup.
                                                        If Not String.IsNullOrEmpty(Varibles) Then
                                                            ProcessParameters.Add(ProcessVariableName, Varibles)
                                                            Varibles = String.Empty
                                                        Else

                                                            If Not String.IsNullOrEmpty(ProcessVariableValue) Then
                                                                Dim PasarNombre As Boolean
                                                                PasarNombre = InStr(ProcessVariableValue, "&") > 0
                                                                ' The value part, with "&" removed, is the column to
                                                                ' read. The parameter is still stored under the
                                                                ' pair's name, not under the column name.
                                                                ProcessVarable = ProcessVariableValue.Replace("&", "")

                                                                If m_Subset.MultiSelect = True Then
                                                                    Dim SelectedValuesString As String = ""
                                                                    For k As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                                                        Dim varSelectedvalue As DataRowView = TempGridCheckMarksSelection.GetSelectedRow(k)

                                                                        If Not String.IsNullOrEmpty(ProcessVarable) AndAlso Not varSelectedvalue Is Nothing AndAlso varSelectedvalue.Row.Table.Columns.Contains(ProcessVarable) AndAlso Not IsDBNull(varSelectedvalue(ProcessVarable)) Then
                                                                            SelectedValuesString &= IIf(String.IsNullOrEmpty(SelectedValuesString), varSelectedvalue(ProcessVarable), String.Format(",{0}", varSelectedvalue(ProcessVarable)))
                                                                        End If
                                                                    Next
                                                                    ' Unlike the token path above, this multi-select
                                                                    ' branch does not check that the grid table has the
                                                                    ' column. The name is therefore always added, with
                                                                    ' an empty string when no checked row supplies a
                                                                    ' value.
                                                                    ProcessParameters.Add(ProcessVariableName, SelectedValuesString)
                                                                Else
                                                                    Dim SelectedValue As System.Data.DataRow
                                                                    SelectedValue = SubSetGridView.GetFocusedDataRow()
                                                                    If Not String.IsNullOrEmpty(ProcessVarable) AndAlso Not SelectedValue Is Nothing AndAlso SelectedValue.Table.Columns.Contains(ProcessVarable) AndAlso Not IsDBNull(SelectedValue(ProcessVarable)) Then
                                                                        ' In single-select mode, the pair is left out when
                                                                        ' the focused row is missing, lacks the column, or
                                                                        ' holds DBNull.
                                                                        ProcessParameters.Add(ProcessVariableName, SelectedValue(ProcessVarable))
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                    End Select
                                End If
                                i += 1
                            Next
                        End If
                    End If

                    'Declarando el proceso
                    Dim PreProcess As New CLS_Process
                    ' The process runs only after all parameters are collected. Any exception
                    ' thrown while building them means this call is never reached.
                    PreProcess.ExecuteProcess(CurrentButtonInfo, ProcessParameters)
                    SetProgramMessage("Cargando datos...")

                    'Actualizando la consulta del grid (si hay preguntas, estas se deben de poner en la consulta del grid)
                    If SubsetWinForms.HasFilterQuestions = False Then
                        SetProgramMessage("Cargando los datos del subconjunto...")
                        If m_Subset.Processes Is Nothing = False AndAlso m_Subset.Processes.Count > 0 Then
                            For Each xProcess As CLS_SubsetProcessInfo In m_Subset.Processes
                                If xProcess.ProcessName = CurrentButtonInfo.Prompt And xProcess.UpdateAfterExecution = True Then
                                    SubsetWinForms.LoadDataSource()
                                End If
                            Next
                        Else
                            SubsetWinForms.LoadDataSource()
                        End If
                    End If
                    '----------------------------------------------------------------------------------------
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ProcessesButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                ' Check marks are cleared in multi-select mode even after a failure, so the next
                ' command starts with no rows selected.
                If m_Subset IsNot Nothing AndAlso m_Subset.MultiSelect = True Then
                    TempGridCheckMarksSelection.ClearSelection()
                End If

                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Starts an external program with the given argument string and blocks the calling (UI)
        ''' thread until that program exits. The Using block disposes the Process object afterwards,
        ''' and start failures are shown in a message instead of being thrown to the caller.
        ''' </summary>
        Private Sub StartProcess(ProcessFullPath As String, Parameters As String)
            Try
                Dim psi As New ProcessStartInfo(ProcessFullPath)
                psi.Arguments = Parameters
                Using runProcess As New Process()
                    runProcess.StartInfo = psi
                    runProcess.Start()
                    runProcess.WaitForExit()
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("StartProcess: {0}", ex.Message))
            End Try
        End Sub

#End Region


        ''' <summary>
        ''' Opens the batch-signing dialog for the selected documents. It requires grid rows, a
        ''' loaded signature cycle with ActivarFirmaLote set, and valid required fields. It also
        ''' makes sure a number series (Matricula) exists for the signing group or workflow step,
        ''' and offers to create one if none does.
        ''' </summary>
        Private Sub FirmasPorLoteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FirmasPorLoteBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False

                Try
                    If SubSetGridView.RowCount > 0 Then
                        If m_CicloFirmasInfo Is Nothing = False Then
                            If m_CicloFirmasInfo.ActivarFirmaLote Then

                                If Not ValidarCamposObligatorios() Then
                                    Exit Sub
                                End If

                                ValidarArchivosDigitalizador()

                                Dim SelectedDocsArray() As Integer = Nothing
                                Dim VR As Boolean = False
                                Dim MatriculaInfo As New CLS_MatriculaInfo
                                Dim MatriculaBAL As New CLS_MatriculaBAL
                                Dim GrupoFirmantesInfo As New CLS_GruposFirmantesInfo
                                Dim GrupoFirmantesBAL As New CLS_GruposFirmantesBAL

                                Dim ColumnaDocId As DevExpress.XtraGrid.Columns.GridColumn
                                ' The document-id column is looked up as "Id", then "ID", then
                                ' "NUM_DOC". If none of these exists, SelectedDocsArray stays
                                ' Nothing and the dialog still opens, without the "nothing
                                ' selected" check.
                                ColumnaDocId = SubSetGridView.Columns.ColumnByFieldName("Id")
                                If ColumnaDocId Is Nothing Then
                                    ColumnaDocId = SubSetGridView.Columns.ColumnByFieldName("ID")
                                End If
                                If ColumnaDocId Is Nothing Then
                                    ColumnaDocId = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                                End If

                                If Not ColumnaDocId Is Nothing Then
                                    ' A Nothing result means no documents are selected, and the
                                    ' method stops. Finally still resets the flag and the cursor.
                                    SelectedDocsArray = GetSelectedIds(ColumnaDocId, "")

                                    If SelectedDocsArray Is Nothing Then
                                        MessageBox.Show("No hay elementos seleccionados", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If
                                End If

                                'Si el tipo de ciclo es de flujo de trabajo, la serie se busca por el paso del flujo; si no, por el grupo firmante
                                If m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                                    Dim PasoFlujoInfo As New CLS_PasosFlujoDeTrabajoInfo
                                    Dim PasoFlujoBal As New CLS_PasosFlujoDeTrabajoBAL

                                    GrupoFirmantesInfo = GrupoFirmantesBAL.GetEntityObject(Me.GrupoFirmanteId)
                                    If Not GrupoFirmantesInfo Is Nothing Then
                                        PasoFlujoInfo = PasoFlujoBal.GetEntityObjectByOrdenPaso(GrupoFirmantesInfo.PasoFlujoTrabajo, GrupoFirmantesInfo.CicloId)
                                    End If

                                    If Not PasoFlujoInfo Is Nothing Then
                                        MatriculaInfo = MatriculaBAL.GetMatriculas(PasoFlujoInfo.ClavePaso)
                                    End If

                                    If MatriculaInfo Is Nothing Then
                                        ' Declining the prompt ends the method without opening the
                                        ' dialog. Accepting it creates a series keyed by the
                                        ' step's ClavePaso, with its next folio starting at 1.
                                        If MessageBox.Show(String.Format("No se encontró una serie asociada a este paso de flujo de trabajo,{1}es necesario contar con una serie para poder continuar el proceso de firma por lotes{1}¿Desea generar la serie [{0}] y asociarla a este paso de flujo de trabajo?", PasoFlujoInfo.ClavePaso, vbNewLine), "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                                            MatriculaInfo = New CLS_MatriculaInfo
                                            With MatriculaInfo
                                                .Serie = PasoFlujoInfo.ClavePaso
                                                .Descripcion = PasoFlujoInfo.Descripcion
                                                .NextFol = 1
                                            End With
                                            Dim Result As Integer = MatriculaBAL.Insert(MatriculaInfo)
                                            ' VR is set only when Insert returns a positive value.
                                            ' A failed insert leaves VR False, so the dialog is
                                            ' skipped without any message.
                                            If Result > 0 Then
                                                VR = True
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    Else
                                        VR = True
                                    End If
                                Else
                                    GrupoFirmantesInfo = GrupoFirmantesBAL.GetEntityObject(Me.GrupoFirmanteId)
                                    If Not GrupoFirmantesInfo Is Nothing Then
                                        MatriculaInfo = MatriculaBAL.GetMatriculas(GrupoFirmantesInfo.Clave)
                                    End If

                                    If MatriculaInfo Is Nothing Then
                                        ' This has the same create-or-cancel logic as the workflow
                                        ' branch, but the new series is keyed and described by the
                                        ' signing group.
                                        If MessageBox.Show(String.Format("No se encontró una serie asociada a este grupo firmante,{1}es necesario contar con una serie para poder continuar el proceso de firma por lotes{1}¿Desea generar la serie [{0}] y asociarla a este grupo firmante?", GrupoFirmantesInfo.Clave, vbNewLine), "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                                            MatriculaInfo = New CLS_MatriculaInfo
                                            With MatriculaInfo
                                                .Serie = GrupoFirmantesInfo.Clave
                                                .Descripcion = GrupoFirmantesInfo.Descripcion
                                                .NextFol = 1
                                            End With
                                            Dim Result As Integer = MatriculaBAL.Insert(MatriculaInfo)
                                            If Result > 0 Then
                                                VR = True
                                            End If
                                        Else
                                            Exit Sub
                                        End If
                                    Else
                                        VR = True
                                    End If
                                End If


                                If VR = True Then
                                    Dim GrupoFirmantes As New CLS_GruposFirmantesBAL
                                    Dim xGruposFirmantesInfo As New CLS_GruposFirmantesInfo
                                    xGruposFirmantesInfo = GrupoFirmantes.GetEntityObject(Me.m_GrupoFirmanteId)
                                    ' The modal dialog receives the series, the visible grid
                                    ' columns, the grid's DataView, the cycle, the signing group
                                    ' and the selected document ids. Everything after it runs only
                                    ' once the dialog closes.
                                    Using frm As New xEBD440010
                                        With frm
                                            .MatriculaInfo = MatriculaInfo
                                            .m_ColGrid = SubSetGridView.VisibleColumns
                                            .dtPendienteXFirmar = DirectCast(SubSetGridView.DataSource, DataView)
                                            .CicloFirmasInfo = m_CicloFirmasInfo
                                            .GF = xGruposFirmantesInfo
                                            .DocIds = SelectedDocsArray
                                            .GrupoFirmanteId = Me.m_GrupoFirmanteId
                                            .ShowDialog()
                                        End With
                                    End Using
                                    Me.TempGridCheckMarksSelection.ClearSelection()
                                    ' The flag is set back to True before the refresh click, so
                                    ' the update is raised with events enabled, even though
                                    ' Finally would enable them again later.
                                    bEnableEvents = True
                                    Me.UpdateBarButtonItem.PerformClick()

                                    ' The refreshed grid's DataTable is stored in the shared
                                    ' SubsetDataTable field. A "Mensaje" column is added when it
                                    ' is missing, before the later grid adjustments.
                                    SubsetDataTable = DirectCast(SubSetGridView.GridControl.DataSource, DataTable)

                                    If SubsetDataTable.Columns.Contains("Mensaje") = False Then
                                        SubsetDataTable.Columns.Add("Mensaje")
                                    End If
                                    ImagColumNotaAdjunto()
                                    AgregaCampoSustitucion()
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Runs once per enabling of the timer. Disabling it after the refresh click stops the
        ''' update from repeating on later ticks.
        ''' </summary>
        Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
            UpdateBarButtonItem.PerformClick()
            Timer.Enabled = False
        End Sub
    End Class
End Namespace
