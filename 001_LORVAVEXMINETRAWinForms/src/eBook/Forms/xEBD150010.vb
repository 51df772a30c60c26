' Builds a filter dialog with one filter control per program parameter, and returns the entered
' values to the caller. The controls are created on first activation and stacked in ClientPanel,
' and the form height is set from their count. If every control already has a value from defaults,
' the dialog closes itself with OK. Otherwise the accept button runs ValidateFilterValues, which
' checks mandatory fields and help-list membership before closing with OK. After that, GetAnswers
' reads the values out of the same controls.
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xEBD150010
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Each entry becomes one filter control, in list order. When Nothing, the load step builds no
    ''' controls and the form stays open.
    ''' </summary>
    Public Property ProgramParameters As List(Of CLS_ProgramParametersInfo)
    ''' <summary>
    ''' Positional overrides: item k is applied to the k-th parameter's control, and Nothing items
    ''' are skipped.
    ''' </summary>
    Public Property DefaultAnswers As ArrayList
    ''' <summary>
    ''' Returns True or throws; it never returns False. The first failing control stops the loop, so
    ''' the user sees one message at a time.
    ''' </summary>
    Private Function ValidateFilterValues() As Boolean
        Try
            Dim i_FilterControl As FilterSelectionXtraUserControl
            ' The typed loop variable casts every child of ClientPanel to the filter control type,
            ' so any other kind of child would throw here.
            For Each i_FilterControl In ClientPanel.Controls
                If i_FilterControl.Obligatorio AndAlso i_FilterControl.FieldType = "TEXTO" Then
                    If String.IsNullOrEmpty(i_FilterControl.FilterValueTextEdit.Text) Then
                        Throw New Exception(String.Format("el campo {0} es obligatorio", i_FilterControl.FilterPrompt))
                    End If
                End If
                If i_FilterControl.Obligatorio AndAlso i_FilterControl.FieldType = "NUMERO" Then
                    If String.IsNullOrEmpty(i_FilterControl.FilterValueTextEdit.Text) Then
                        Throw New Exception(String.Format("el campo {0} es obligatorio", i_FilterControl.FilterPrompt))
                    End If
                End If
                If i_FilterControl.Obligatorio AndAlso i_FilterControl.FieldType = "CLAVE" Then
                    If String.IsNullOrEmpty(i_FilterControl.FilterValueTextEdit.Text) Then
                        Throw New Exception(String.Format("el campo {0} es obligatorio", i_FilterControl.FilterPrompt))
                    End If
                End If
                ' Date filters are read from the date editor and all other types from the text
                ' editor. Type names are compared case-sensitively here, unlike in GetAnswers.
                If i_FilterControl.Obligatorio AndAlso i_FilterControl.FieldType = "FECHA" Then
                    If String.IsNullOrEmpty(i_FilterControl.FilterValueDateEdit.Text) Then
                        Throw New Exception(String.Format("el campo {0} es obligatorio", i_FilterControl.FilterPrompt))
                    End If
                End If
                ' A positive HelpId means the value must appear in that help list. Empty values
                ' pass this check, because emptiness is handled only by the mandatory checks
                ' above.
                If i_FilterControl.HelpId > 0 Then
                    Dim HelpBL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                    Dim InfoHELP As New CLS_TabEstInfo
                    InfoHELP = HelpBL.GetHelp(i_FilterControl.HelpId)
                    Dim bExistsValueonHelp As Boolean = False
                    Select Case i_FilterControl.FieldType
                        Case "TEXTO", "CLAVE"
                            If String.IsNullOrEmpty(i_FilterControl.FilterValueTextEdit.Text) Then
                                'no validamos vacios. No es responsabilidad de este procedimiento. 
                                bExistsValueonHelp = True
                            Else
                                bExistsValueonHelp = HelpBL.ChkifExistsinHelp(InfoHELP, i_FilterControl.FilterValueTextEdit.Text)
                            End If
                        Case "NUMERO"
                            If String.IsNullOrEmpty(i_FilterControl.FilterValueTextEdit.Text) Then
                                'no validamos vacios. No es responsabilidad de este procedimiento. 
                                bExistsValueonHelp = True
                            Else
                                bExistsValueonHelp = HelpBL.ChkifExistsinHelp(InfoHELP, i_FilterControl.FilterValueTextEdit.Text)
                            End If
                        Case "FECHA"
                            If String.IsNullOrEmpty(i_FilterControl.FilterValueDateEdit.Text) Then
                                'no validamos vacios. No es responsabilidad de este procedimiento. 
                                bExistsValueonHelp = True
                            Else
                                bExistsValueonHelp = HelpBL.ChkifExistsinHelp(InfoHELP, i_FilterControl.FilterValueDateEdit.Text)
                            End If
                    End Select
                    If Not bExistsValueonHelp Then
                        ' The message shows the field name editor's text rather than the prompt
                        ' used in the mandatory messages.
                        Throw New Exception(String.Format("Valor '{0}' del campo '{1}' no se encuentra dentro de las opciones disponibles de la ayuda.", If(i_FilterControl.FieldType = "FECHA", i_FilterControl.FilterValueDateEdit.Text, i_FilterControl.FilterValueTextEdit.Text), i_FilterControl.FieldNameTextEdit.Text))
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            ' Rethrowing with only the message drops the original exception type and stack. The
            ' accept handler shows just this text.
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Counts the children of ClientPanel for the height calculation. On any exception it shows a
    ''' message and returns the default 0, which leaves the form at the 120 base height.
    ''' </summary>
    Private Function FilterCount() As Integer
        Try
            Dim i As Integer = 0
            Dim i_FilterControl As FilterSelectionXtraUserControl
            For Each i_FilterControl In ClientPanel.Controls
                i += 1
            Next
            Return i
        Catch ex As Exception
            MessageBox.Show("FilterCount(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reads every filter control into a Hashtable. Type names are matched case-insensitively here.
    ''' </summary>
    Public Function GetAnswers() As Hashtable
        Dim ht As New Hashtable
        For Each i_FilterControl As FilterSelectionXtraUserControl In ClientPanel.Controls
            With i_FilterControl
                If String.Compare(.FieldType, "FECHA", True) = 0 Then
                    ht.Add(.FilterName.Trim.ToUpper, .FilterValueDateEdit.EditValue)
                Else
                    If String.Compare(.FieldType, "NUMERO", True) = 0 Then
                        If String.IsNullOrEmpty(.FilterValueTextEdit.Text.Trim) Then
                            ' An empty numeric filter is written back into the control as 0, so
                            ' the answer and the visible text both become "0" rather than empty.
                            .FilterValueTextEdit.Text = 0
                        End If
                    End If
                    ' Non-date answers are keyed by the trimmed, upper-cased FilterName and hold
                    ' trimmed text. Date answers use the same key and hold the editor's
                    ' EditValue. Hashtable.Add throws on a repeated key.
                    ht.Add(.FilterName.Trim.ToUpper, .FilterValueTextEdit.Text.Trim)
                End If
            End With
        Next
        Return ht
    End Function
    ''' <summary>
    ''' Returns True when ClientPanel holds no controls. So an empty ProgramParameters list makes
    ''' the load step close the form with OK at once.
    ''' </summary>
    Public Function AllFiltersChoosen() As Boolean
        For Each i_FilterControl As FilterSelectionXtraUserControl In ClientPanel.Controls
            If Not i_FilterControl.ParameterHasBeenGiven Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Despite its name, this handles Activated, which fires on every activation. The bStart flag
    ''' is cleared on first entry, so the controls are built only once. bEnableEvents is held False
    ''' while building and restored in Finally.
    ''' </summary>
    Private Sub xEBD150010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    SetProgramMessage("Cargando los filtros...")
                    If ProgramParameters IsNot Nothing Then
                        Dim NextYAxe As Integer = 0
                        Dim k As Integer = 0
                        For Each Parameter As CLS_ProgramParametersInfo In ProgramParameters
                            Dim uc As New FilterSelectionXtraUserControl
                            With uc
                                ' The parameter name serves as both the display field name and the
                                ' answer key used by GetAnswers.
                                .CompareOperator = Parameter.Comparator
                                .FieldName = Parameter.Name
                                .FieldType = Parameter.FieldType
                                .FilterName = Parameter.Name
                                .FilterPrompt = Parameter.Description
                                .HelpId = Parameter.IdHelp
                                .Obligatorio = Parameter.Mandatory
                                .SoloLectura = Parameter.Read_Only
                                .AddControl(ClientPanel)
                                If .FieldType = "FECHA" Then
                                    ' Date filters start at today before any default is applied.
                                    .FilterValueDateEdit.DateTime = Date.Today.Date
                                End If
                                ' Defaults are applied in a fixed order: the parameter's own
                                ' default, then the environment variable value, then the
                                ' positional DefaultAnswers entry. Each one present is passed to
                                ' SetDefaultValue after the previous one.
                                If Not String.IsNullOrEmpty(Parameter.DefaultValue) Then
                                    .SetDefaultValue(Parameter.DefaultValue)
                                End If
                                If Parameter.EnvironmentVariable > 0 Then
                                    Dim o_Value As Object = LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Parameter.EnvironmentVariable)
                                    .SetDefaultValue(o_Value)
                                End If
                                If DefaultAnswers IsNot Nothing AndAlso DefaultAnswers.Count > 0 Then
                                    If DefaultAnswers.Count > k AndAlso DefaultAnswers.Item(k) IsNot Nothing Then
                                        .SetDefaultValue(DefaultAnswers.Item(k))
                                    End If
                                End If
                                ' Only the first control created asks for focus.
                                If k = 0 Then
                                    uc.Focus()
                                End If
                                k += 1
                            End With
                            ' The height of the last control built is used for all of them. For
                            ' example, 3 filters each 30 high give 3 * 30 + 120 = 210.
                            NextYAxe = uc.Height
                        Next
                        Me.Size = New System.Drawing.Size(Me.Size.Width, FilterCount() * NextYAxe + 120)
                        ' When defaults already supply every filter, the dialog closes with OK
                        ' without being shown for input.
                        If AllFiltersChoosen() Then
                            DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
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
        End If
    End Sub

    Private Sub xEBR230013_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form directly rather than going through validation or setting
            ' DialogResult to OK.
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Validation failures arrive here as exceptions and are shown as an information message. The
    ''' form then stays open for correction.
    ''' </summary>
    Private Sub AceptSimpleButton_Click_1(sender As Object, e As EventArgs) Handles AceptSimpleButton.Click
        Try
            If ValidateFilterValues() Then
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Public Parameter_Values As New Hashtable
End Class
End Namespace
