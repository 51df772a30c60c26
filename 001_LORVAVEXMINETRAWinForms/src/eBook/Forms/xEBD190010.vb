' Builds a filter form from a procedure's parameter list, collects the user's values, runs the
' named stored procedure on a background worker and shows its output values. On activation, one
' FilterSelectionXtraUserControl per ProgramParameters entry is added to clientPanel and seeded
' from default values, environment variables and earlier answers read from session variables. If
' every filter then has a value, execution starts by itself. Execution validates the controls,
' splits them into input and output hashtables, locks the form and starts a timer while DoWork
' calls the procedure. RunWorkerCompleted copies the returned values into the output controls, and
' closing writes the output values back to session variables when SessionId is positive.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.Forms
Public Class xEBD190010

    ''' <summary>
    ''' Starts at midnight of the current day when execution begins, so adding one second per timer
    ''' tick gives an elapsed-time clock that starts at 00:00:00.
    ''' </summary>
    Private ProcessTime As DateTime

    Public Parameter_Values As New Hashtable
    ''' <summary>
    ''' RegisterOutParameters takes a parameter with this same name, which hides this field inside
    ''' that method.
    ''' </summary>
    Public OutParameters As New Hashtable

#Region "Properties"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Its Name is prefixed with "usp_" in DoWork to form the stored procedure name.
    ''' </summary>
    Public Property ProcedureInfo() As CLS_ProceduresDbInfo

    ''' <summary>
    ''' Read once on first activation; each entry becomes one filter control, in list order.
    ''' </summary>
    Public Property ProgramParameters() As List(Of CLS_ProgramParametersInfo)
    ''' <summary>
    ''' Zero or less turns off both the loading of saved answers and the writing of output values on
    ''' close.
    ''' </summary>
    Public Property SessionId() As Integer
    ''' <summary>
    ''' Filled by LoadSessionVariables and read by position: the Nth control added takes the Nth
    ''' stored answer.
    ''' </summary>
    Public Property DefaultAnswers() As ArrayList

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns True or throws; callers treat an exception message as the validation error to show.
    ''' </summary>
    Private Function ValidateFilterValues() As Boolean
        Try
            For Each ctrl As FilterSelectionXtraUserControl In clientPanel.Controls

                ' Mandatory checks read the text editor for TEXTO, NUMERO and CLAVE fields and the
                ' date editor for FECHA, throwing on the first empty mandatory field in panel
                ' order.
                If ctrl.Obligatorio AndAlso ctrl.FieldType = "TEXTO" AndAlso String.IsNullOrEmpty(ctrl.FilterValueTextEdit.Text) Then _
                    Throw New Exception(String.Format("el campo {0} es obligatorio", ctrl.FilterPrompt))

                If ctrl.Obligatorio AndAlso ctrl.FieldType = "NUMERO" AndAlso String.IsNullOrEmpty(ctrl.FilterValueTextEdit.Text) Then _
                    Throw New Exception(String.Format("el campo {0} es obligatorio", ctrl.FilterPrompt))

                If ctrl.Obligatorio AndAlso ctrl.FieldType = "CLAVE" AndAlso String.IsNullOrEmpty(ctrl.FilterValueTextEdit.Text) Then _
                    Throw New Exception(String.Format("el campo {0} es obligatorio", ctrl.FilterPrompt))

                If ctrl.Obligatorio AndAlso ctrl.FieldType = "FECHA" AndAlso String.IsNullOrEmpty(ctrl.FilterValueDateEdit.Text) Then _
                    Throw New Exception(String.Format("el campo {0} es obligatorio", ctrl.FilterPrompt))

                ' A field with a help list must hold a value from that list; an empty value passes
                ' this check, so emptiness is policed only by the mandatory checks above.
                If ctrl.HelpId > 0 Then 'Shell help exists

                    Dim aHelpBL As New BusinessLayer.CLS_HELP
                    Dim aHelp As New CLS_TabEstInfo

                    aHelp = aHelpBL.GetHelp(ctrl.HelpId)
                    Dim chkHelpValue As Boolean = False

                    ' A field type outside the four listed leaves chkHelpValue False, so any such
                    ' field with a help list fails validation.
                    Select Case ctrl.FieldType
                        Case "TEXTO", "CLAVE"
                            If String.IsNullOrEmpty(ctrl.FilterValueTextEdit.Text) Then
                                chkHelpValue = True
                            Else
                                chkHelpValue = aHelpBL.ChkifExistsinHelp(aHelp, ctrl.FilterValueTextEdit.Text)
                            End If
                        Case "NUMERO"
                            If String.IsNullOrEmpty(ctrl.FilterValueTextEdit.Text) Then
                                chkHelpValue = True
                            Else
                                chkHelpValue = aHelpBL.ChkifExistsinHelp(aHelp, ctrl.FilterValueTextEdit.Text)
                            End If

                        Case "FECHA"
                            If String.IsNullOrEmpty(ctrl.FilterValueDateEdit.Text) Then
                                chkHelpValue = True
                            Else
                                chkHelpValue = aHelpBL.ChkifExistsinHelp(aHelp, ctrl.FilterValueDateEdit.Text)
                            End If
                    End Select

                    If Not chkHelpValue Then _
                        Throw New Exception(String.Format("Valor '{0}' del campo '{1}' no se encuentra dentro de las opciones disponibles de la ayuda.",
                                                          If(ctrl.FieldType = "FECHA", ctrl.FilterValueDateEdit.Text, ctrl.FilterValueTextEdit.Text), ctrl.FieldNameTextEdit.Text))
                End If
            Next

            Return True
        Catch ex As Exception
            ' Rethrows with only the message, so the caller sees the validation text without the
            ' inner stack.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Counts the filter controls in clientPanel; Load uses the count to resize the form.
    ''' </summary>
    Private Function FilterCount() As Integer
        Try
            Dim iCnt As Integer = 0

            For Each ctrl As FilterSelectionXtraUserControl In clientPanel.Controls
                iCnt += 1
            Next
            Return iCnt
        Catch ex As Exception
            MessageBox.Show("FilterCount(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the input hashtable from controls whose Direction is Entrada; output controls are
    ''' skipped.
    ''' </summary>
    Public Function GetAnswers() As Hashtable

        Dim aHashTable As New Hashtable

        For Each aCtrl As FilterSelectionXtraUserControl In clientPanel.Controls

            With aCtrl
                If .Direction <> FilterSelectionXtraUserControl.eDirection.Entrada Then Continue For
                ' FECHA values are keyed by FieldName and stored as the editor's EditValue; all
                ' other types are keyed by FilterName trimmed and upper-cased and stored as
                ' trimmed text. Both names come from the same parameter Name in Load.
                If String.Compare(.FieldType, "FECHA", True) = 0 Then
                    aHashTable.Add(.FieldName, .FilterValueDateEdit.EditValue)
                Else
                    If String.Compare(.FieldType, "NUMERO", True) = 0 Then
                        'en caso de ser numerico y encontrarse vacio
                        If String.IsNullOrEmpty(.FilterValueTextEdit.Text.Trim) Then
                            ' An empty NUMERO field is written back as 0 in the editor, so the
                            ' procedure receives "0" and the user sees it.
                            .FilterValueTextEdit.Text = 0
                        End If
                    End If
                    ' Hashtable.Add throws on a duplicate key, so two input parameters that reduce
                    ' to the same key stop execution.
                    aHashTable.Add(.FilterName.Trim.ToUpper, .FilterValueTextEdit.Text.Trim)
                End If
            End With
        Next

        Return aHashTable
    End Function

    ''' <summary>
    ''' Keyed by FieldName with the current text; RunWorkerCompleted matches returned keys back to
    ''' controls by FilterName.
    ''' </summary>
    Public Function GetOutputParameters() As Hashtable

        Dim aHashTable As New Hashtable

        For Each aCtrl As FilterSelectionXtraUserControl In clientPanel.Controls

            With aCtrl
                If .Direction = FilterSelectionXtraUserControl.eDirection.Salida Then
                    aHashTable.Add(.FieldName, aCtrl.FilterValueTextEdit.Text)
                End If
            End With
        Next

        Return aHashTable
    End Function

    ''' <summary>
    ''' Stores up to ten output values as session variables named PROC.OUT0 followed by a position
    ''' number, for example PROC.OUT01 for the first key.
    ''' </summary>
    Public Function RegisterOutParameters(ByVal OutParameters As Hashtable) As Boolean
        Try
            If SessionId > 0 AndAlso OutParameters IsNot Nothing AndAlso OutParameters.Count > 0 Then
                Dim oSessVars As New BusinessLayer.CLS_SESS_VARS(SessionId.ToString)

                ' Positions follow the Hashtable's enumeration order, not the order of the
                ' controls, and entries with a Nothing value are skipped but still use up their
                ' position number.
                For count As Integer = 0 To OutParameters.Count - 1
                    'filtro de prevencion 
                    If count < 10 AndAlso OutParameters.Item(OutParameters.Keys(count)) IsNot Nothing Then
                        ' For count 0 the name is "PROC." & "OUT0" & 1 = "PROC.OUT01".
                        oSessVars.putVar(String.Format("{0}{1}{2}", "PROC.", "OUT0", count + 1),
                                         OutParameters.Item(OutParameters.Keys(count)))
                    End If
                Next
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("RegisterOutParameters: {0} {1}", ex.Message, ex.StackTrace))
        End Try
    End Function

    ''' <summary>
    ''' Returns True for an empty panel; one control without a given value makes it False.
    ''' </summary>
    Public Function AllFiltersChoosen() As Boolean

        For Each aCtrl As FilterSelectionXtraUserControl In clientPanel.Controls
            If Not aCtrl.ParameterHasBeenGiven Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads PROC.FILTER_RESP01 through PROC.FILTER_RESP09 from the session and appends each
    ''' non-empty value to DefaultAnswers.
    ''' </summary>
    Public Function LoadSessionVariables() As Boolean
        Try
            Dim aDefaultAnswer As String

            Dim OutSessionValuePresent As Boolean
            Dim strPrefix As String = "PROC."
            If SessionId > 0 Then
                Dim oSessVars As New BusinessLayer.CLS_SESS_VARS(SessionId.ToString)
                ' A session object reporting id 0 leaves DefaultAnswers untouched.
                If oSessVars.getSessionId = 0 Then
                    Exit Function
                Else

                    For index As Integer = 1 To 9
                        aDefaultAnswer = oSessVars.getVar(strPrefix & "FILTER_RESP" & String.Format("0{0}", index), OutSessionValuePresent)
                        ' Empty answers are skipped, so a later answer moves to a lower index: if
                        ' only RESP02 holds a value, it becomes DefaultAnswers(0) and seeds the
                        ' first control.
                        If aDefaultAnswer.Length > 0 Then
                            'guardar respuestas estoy usando un array list por que un diccionario no acepta elementos de valor duplicado
                            Try
                                If DefaultAnswers Is Nothing Then _
                                    DefaultAnswers = New ArrayList

                                DefaultAnswers.Add(aDefaultAnswer)
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadSessionVariables: {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Events"

    ''' <summary>
    ''' Handles Activated rather than Load; the bStart flag lets the setup run only once, on the
    ''' first activation that finds it set.
    ''' </summary>
    Private Sub xEBD190010_Load(sender As Object, e As EventArgs) Handles Me.Activated

        If bStart Then

            bStart = False

            Cursor = Cursors.WaitCursor

            FormNameBarStaticItem.Caption = Name

            ' bEnableEvents is cleared while controls are built so the Execute click handler
            ' ignores clicks until setup ends.
            If bEnableEvents Then

                bEnableEvents = False

                Try
                    SetProgramMessage("Cargando los filtros...")

                    ' Session answers must be loaded before the loop below, which reads
                    ' DefaultAnswers by position.
                    If SessionId > 0 Then LoadSessionVariables()
                    If ProgramParameters Is Nothing Then Exit Sub

                    Dim aControlHeigth As Integer = 0
                    Dim aSession_Inc As Integer = 0

                    For Each pars In ProgramParameters
                        Dim AddControl As New FilterSelectionXtraUserControl
                        With AddControl
                            .CompareOperator = pars.Comparator
                            .FieldName = pars.Name
                            .FieldType = pars.FieldType
                            .FilterName = pars.Name
                            .FilterPrompt = pars.Description
                            .HelpId = pars.IdHelp
                            .Obligatorio = pars.Mandatory
                            .SoloLectura = pars.Read_Only

                            ' SALIDA parameters become output controls and are forced read-only
                            ' whatever Read_Only says.
                            If pars.Type = "SALIDA" Then
                                .Direction = FilterSelectionXtraUserControl.eDirection.Salida
                                .SoloLectura = True
                            End If
                            .AddControl(clientPanel)

                            ' FECHA fields start at today's date, so a date filter counts as
                            ' filled before any default is applied.
                            If .FieldType = "FECHA" Then .FilterValueDateEdit.DateTime = Date.Today.Date

                            'asignacion de valores por defecto
                            If Not String.IsNullOrEmpty(pars.DefaultValue) Then
                                ' Seeding runs in a fixed order: parameter default, then
                                ' environment variable, then the saved session answer. Each later
                                ' SetDefaultValue call runs after the earlier ones.
                                .SetDefaultValue(pars.DefaultValue)
                            End If

                            'asignacion de variables de entorno
                            If pars.EnvironmentVariable > 0 Then
                                Dim aValue As Object = CLS_EnvironmentVariables.GetEnvironmentVariableValue(pars.EnvironmentVariable)
                                .SetDefaultValue(aValue)
                            End If

                            'cuando existen respuestas por defecto usadas anteriormente
                            If DefaultAnswers IsNot Nothing AndAlso DefaultAnswers.Count() > 0 Then
                                ' aSession_Inc counts every control added, output ones included,
                                ' so saved answers line up with parameter positions.
                                If DefaultAnswers.Count() > aSession_Inc AndAlso DefaultAnswers(aSession_Inc) IsNot Nothing Then
                                    .SetDefaultValue(DefaultAnswers(aSession_Inc))
                                End If
                            End If
                            'al primer control le pongo el focus de acceso
                            If aSession_Inc = 0 Then
                                AddControl.Focus()
                            End If
                            aSession_Inc += 1
                        End With
                        ' The height is taken from the last control. With 4 controls of 26 px
                        ' each, the panel becomes 4*26 = 104 px tall.
                        aControlHeigth = AddControl.Height
                    Next

                    'redimensiono el tamaño del formulario a la cantidad de filtros existentes
                    Me.Height += FilterCount() * aControlHeigth - clientPanel.Height

                    'Una vez cargado como todos los filtros, se procede a la ejecucion automatica del proceso
                    'siempre y cuando tengan ya todos los filtros valores por defecto
                    If AllFiltersChoosen() Then
                        ' The click handler runs only when bEnableEvents is True, so it is set
                        ' here before the programmatic click. The Finally block also sets it True
                        ' afterwards.
                        bEnableEvents = True
                        ExecuteSimpleButton.PerformClick()
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Carries both hashtables to the background worker through RunWorkerAsync's single argument.
    ''' </summary>
    Public Class Parameters

        Public InParameters As Hashtable
        Public OutParameters As Hashtable

    End Class

    Private Sub AceptSimpleButton_Click_1(sender As Object, e As EventArgs) Handles ExecuteSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            Try
                ' ValidateFilterValues either returns True or throws, and the throw is caught
                ' below and shown.
                If ValidateFilterValues() Then

                    Dim aPars As New Parameters
                    aPars.InParameters = GetAnswers()
                    aPars.OutParameters = GetOutputParameters()

                    'exhibo el control de proceso
                    ProgressPanel.Visible = True
                    ' Inputs stay disabled until RunWorkerCompleted turns them back on, so values
                    ' cannot change while the procedure runs.
                    ExecuteSimpleButton.Enabled = False
                    CancelSimpleButton.Enabled = False
                    ClientPanel.Enabled = False
                    'activo el contador
                    ProcessTime = New DateTime(Now().Year, Now().Month, Now().Day, 0, 0, 0)
                    ' Hiding the control box stops the user closing the form by its title bar
                    ' while the worker runs. It returns in RunWorkerCompleted.
                    Me.ControlBox = False
                    Timer.Start()
                    ' DoEvents lets the progress panel and disabled state paint before the worker
                    ' starts.
                    Application.DoEvents()
                    BackgroundWorker.RunWorkerAsync(aPars)

                    ' RunWorkerAsync returns at once, so with no output parameters the form closes
                    ' with OK while the procedure may still be running.
                    If aPars.OutParameters.Count = 0 Then
                        'Por no tener parametros de salida no requiere al usuario que seleciona el resultado
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AceptSimpleButton_Click_1: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork and restores the controls that the Execute handler
    ''' disabled.
    ''' </summary>
    Private Sub BackgroundWorker_RunWorkerCompleted(sender As Object,
            e As ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker.RunWorkerCompleted

        'oculto el control de proceso
        ProgressPanel.Visible = False
        ExecuteSimpleButton.Enabled = True
        CancelSimpleButton.Enabled = True
        ClientPanel.Enabled = True

        'si se esta esperando el parametro de salida se devuelve
        Dim aResult As Hashtable = e.Result

        ' e.Result stays Nothing when DoWork caught an exception, so no output control is updated
        ' in that case.
        If aResult IsNot Nothing AndAlso aResult.Count > 0 Then
            For Each key In aResult.Keys
                For Each uCtrl As FilterSelectionXtraUserControl In clientPanel.Controls

                    With uCtrl
                        ' Each returned key is matched case-insensitively to the first output
                        ' control with that FilterName.
                        If .Direction = FilterSelectionXtraUserControl.eDirection.Salida AndAlso String.Compare(.FilterName, key.ToString, True) = 0 Then
                            If String.Compare(.FieldType, "FECHA", True) = 0 Then
                                ' A FECHA output is assigned only when the returned value parses
                                ' as a date, and otherwise keeps its previous value.
                                If aResult(key.ToString) IsNot Nothing AndAlso IsDate(aResult(key.ToString)) Then
                                    .FilterValueDateEdit.EditValue = aResult(key.ToString)
                                End If
                            Else
                                .FilterValueTextEdit.Text = aResult(key.ToString)
                            End If
                            Exit For
                        End If
                    End With
                Next
            Next
        End If

        Me.ControlBox = True
        Timer.Stop()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and receives the Parameters object passed to RunWorkerAsync.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) _
        Handles BackgroundWorker.DoWork

        Try

            Dim aPars As Parameters = CType(e.Argument, Parameters)

            ' For ProcedureInfo.Name "X" the procedure called is "usp_X", run against the system
            ' connection string.
            PROCNASA.DataAccess.SqlHelper.ExecuteStoredProcedure(String.Format("usp_{0}", ProcedureInfo.Name),
                                                        aPars.InParameters,
                                                        aPars.OutParameters,
                                                        PROCNASA.[GLOBAL].CONFIG.SystemConnectionString,
                                                        0)

            ' The same OutParameters table is handed back as the result, so values the helper
            ' places in it reach RunWorkerCompleted.
            e.Result = aPars.OutParameters
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' Each tick advances the clock one second; with ProcessTime starting at 00:00:00, the
        ' fifth tick shows 00:00:05.
        ProcessTime = ProcessTime.AddSeconds(1)
        SetProgramMessage(ProcessTime.ToString("HH:mm:ss"))
    End Sub

    Private Sub xEBD190010_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Values are read from the output controls at close time, so what was last shown in them
        ' is what gets stored.
        If SessionId > 0 Then RegisterOutParameters(GetOutputParameters())
    End Sub

    Private Sub xEBR230013_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form directly instead of returning a DialogResult.
            Me.Dispose()
        End If
    End Sub


#End Region

End Class
End Namespace
