' Collects report filter values in a dialog. On first activation it adds one
' FilterSelectionXtraUserControl row to ClientPanel for each entry in ReportQuestions, seeds each
' row from defaults, and sizes the window to fit the rows. If every row already has a value, the
' dialog closes itself with OK. Otherwise the accept button runs ValidateFilterValues and closes
' with OK only when validation passes. The caller sets ReportQuestions and DefaultAnswers before
' showing the form and reads the results through GetAnswers.
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook.Forms
Public Class xEBR230013
    Public Sub New()
        InitializeComponent()
        ' UserLookAndFeel.Default is the application-wide DevExpress setting, so this skins every
        ' DevExpress control, and the load handler applies it again when it finishes.
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("DevExpress Style")
    End Sub

    ''' <summary>
    ''' Read only on the first activation; each item becomes one row in list order, so its index
    ''' lines up with DefaultAnswers.
    ''' </summary>
    Public Property ReportQuestions As List(Of CLS_ReportQuestionInfo)

    ''' <summary>
    ''' Positional answers: item n goes to the n-th question, and Nothing entries or positions past
    ''' the end are skipped.
    ''' </summary>
    Public Property DefaultAnswers As ArrayList

    ''' <summary>
    ''' Returns True or throws, never False: the first failing row stops the loop, and its message
    ''' is rewrapped so AceptSimpleButton_Click_1 can show it. Every child of ClientPanel must be a
    ''' FilterSelectionXtraUserControl, or the loop raises InvalidCastException.
    ''' </summary>
    Private Function ValidateFilterValues() As Boolean
        Try
            For Each de As FilterSelectionXtraUserControl In Me.ClientPanel.Controls
                ' Required checks read the text box for TEXTO, NUMERO and CLAVE rows and the date
                ' edit for FECHA rows, matching FieldType case-sensitively.
                If de.Obligatorio AndAlso de.FieldType = "TEXTO" AndAlso String.IsNullOrEmpty(de.FilterValueTextEdit.Text) Then
                    Throw New Exception(String.Format("el campo {0} es obligatorio", de.FilterPrompt))
                End If

                If de.Obligatorio AndAlso de.FieldType = "NUMERO" AndAlso String.IsNullOrEmpty(de.FilterValueTextEdit.Text) Then
                    Throw New Exception(String.Format("el campo {0} es obligatorio", de.FilterPrompt))
                End If

                If de.Obligatorio AndAlso de.FieldType = "CLAVE" AndAlso String.IsNullOrEmpty(de.FilterValueTextEdit.Text) Then
                    Throw New Exception(String.Format("el campo {0} es obligatorio", de.FilterPrompt))
                End If

                If de.Obligatorio AndAlso de.FieldType = "FECHA" AndAlso String.IsNullOrEmpty(de.FilterValueDateEdit.Text) Then
                    Throw New Exception(String.Format("el campo {0} es obligatorio", de.FilterPrompt))
                End If

                ' Rows tied to a single-choice help list must hold a value from that list, though
                ' an empty value passes here.
                If de.HelpId > 0 AndAlso Not de.AyudaMultiple Then
                    Dim blHelp As New BusinessLayer.CLS_HELP
                    Dim ahelp As New EntityObjects.CLS_TabEstInfo
                    ahelp = blHelp.GetHelp(de.HelpId)
                    Dim ok As Boolean = False

                    ' A FieldType outside these four leaves ok False, so such a row fails below
                    ' even when empty.
                    Select Case de.FieldType
                        Case "TEXTO", "CLAVE"
                            If String.IsNullOrEmpty(de.FilterValueTextEdit.Text) Then
                                ok = True
                            Else
                                ahelp.FilterId = 0
                                ok = blHelp.ChkifExistsinHelp(ahelp, de.FilterValueTextEdit.Text)
                            End If
                        Case "NUMERO"
                            If String.IsNullOrEmpty(de.FilterValueTextEdit.Text) Then
                                ok = True
                            Else
                                ahelp.FilterId = 0
                                ok = blHelp.ChkifExistsinHelp(ahelp, de.FilterValueTextEdit.Text)
                            End If
                        Case "FECHA"
                            If String.IsNullOrEmpty(de.FilterValueDateEdit.Text) Then
                                ok = True
                            Else
                                ahelp.FilterId = 0
                                ok = blHelp.ChkifExistsinHelp(ahelp, de.FilterValueDateEdit.Text)
                            End If
                    End Select

                    If Not ok Then
                        Throw New Exception(String.Format("Valor '{0}' del campo '{1}' no se encuentra dentro de las opciones disponibles de la ayuda.", If(de.FieldType = "FECHA", de.FilterValueDateEdit.Text, de.FilterValueTextEdit.Text), de.FieldNameTextEdit.Text))
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Counts rows so the load handler can size the window; on error it shows the failing method's
    ''' name.
    ''' </summary>
    Private Function FilterCount() As Integer
        Try
            Dim count As Integer = 0
            For Each c As FilterSelectionXtraUserControl In Me.ClientPanel.Controls
                count = count + 1
            Next c
            Return count
        Catch ex As Exception
            MessageBox.Show("FilterCount(" + ex.TargetSite.Name + "): " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' FECHA rows store the date editor's EditValue object, while the others store trimmed text.
    ''' Hashtable.Add throws ArgumentException on a duplicate key, so rows whose names match after
    ''' Trim and ToUpper, such as 'fecha ' and 'FECHA', make this fail.
    ''' </summary>
    Public Function GetAnswers() As Hashtable
        Dim h As New Hashtable
        For Each c As FilterSelectionXtraUserControl In Me.ClientPanel.Controls
            With c
                If String.Compare(.FieldType, "FECHA", True) = 0 Then
                    h.Add(.FilterName.Trim.ToUpper, .FilterValueDateEdit.EditValue)
                Else
                    If String.Compare(.FieldType, "NUMERO", True) = 0 Then
                        ' An empty NUMERO row is written back as 0 in the control itself, so the
                        ' table holds "0" rather than an empty string.
                        If String.IsNullOrEmpty(.FilterValueTextEdit.Text.Trim) Then
                            .FilterValueTextEdit.Text = 0
                        End If
                    End If
                    h.Add(.FilterName.Trim.ToUpper, .FilterValueTextEdit.Text.Trim)
                End If
            End With
        Next c
        Return h
    End Function

    ''' <summary>
    ''' Also True for an empty panel, and the load handler closes the dialog with OK whenever this
    ''' is True.
    ''' </summary>
    Public Function AllFiltersChoosen() As Boolean

        For Each fs As FilterSelectionXtraUserControl In Me.ClientPanel.Controls
            If Not (fs.ParameterHasBeenGiven) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Runs on Activated; clearing bStart on first entry keeps later activations from adding rows
    ''' again. bEnableEvents is held False while rows are built and restored in Finally even if
    ''' building fails.
    ''' </summary>
    Private Sub xEBR230013_Load(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name

            If bEnableEvents Then
                bEnableEvents = False
                Try
                    SetProgramMessage("Cargando los filtros...")
                    If (Not ReportQuestions Is Nothing) Then
                        Dim aheight As Integer = 0
                        Dim count As Integer = 0
                        For Each r As CLS_ReportQuestionInfo In ReportQuestions
                            Dim FilterControl As New FilterSelectionXtraUserControl
                            With FilterControl
                                .CompareOperator = r.CompareOperator
                                .FieldName = r.FieldName
                                .FieldTableName = r.FieldTable
                                .FieldType = r.FieldType
                                .FilterName = r.FilterName
                                .FilterPrompt = r.FilterPrompt
                                .HelpId = r.HelpId
                                .Obligatorio = r.Obligatorio
                                .SoloLectura = r.SoloLectura
                                .FiltroPadre = r.FiltroPadre
                                .AyudaMultiple = r.AyudaMultiple
                                .AddControl(ClientPanel)
                                ' FECHA rows start at today's date before any default is applied
                                ' below.
                                If .FieldType = "FECHA" Then
                                    .FilterValueDateEdit.DateTime = Date.Today.Date
                                End If

                                ' Defaults go through SetDefaultValue in order: the question's
                                ' fixed value, then an environment variable, then DefaultAnswers.
                                If Not String.IsNullOrEmpty(r.DefaultValue) Then
                                    .SetDefaultValue(r.DefaultValue)
                                End If

                                If r.EnvironmentVariable > 0 Then
                                    Dim blEnvVar As New CLS_EnvironmentVariablesBAL
                                    Dim aobj = blEnvVar.GetEnvironmentVariableValue(r.EnvironmentVariable)
                                    .SetDefaultValue(aobj)
                                End If

                                If ((Not (Me.DefaultAnswers) Is Nothing) AndAlso Me.DefaultAnswers.Count > 0) Then
                                    ' With three questions and two DefaultAnswers, rows 0 and 1
                                    ' get answers 0 and 1, and row 2 keeps only its own defaults.
                                    If Me.DefaultAnswers.Count > count Then
                                        If Me.DefaultAnswers(count) IsNot Nothing Then
                                            .SetDefaultValue(Me.DefaultAnswers(count))
                                        End If
                                    End If
                                End If
                                If count = 0 Then
                                    FilterControl.Focus()
                                End If
                                count = count + 1
                            End With
                            ' Only the last row's height survives the loop, and the resize
                            ' multiplies it by the row count, so rows are taken to be equally
                            ' tall.
                            aheight = FilterControl.Height
                        Next

                        ' The window grows by what the rows need beyond the panel: 5 rows of 35 px leave it 175 px.
                        Me.Height += FilterCount() * aheight - ClientPanel.Height
                        ' If defaults filled every row, the dialog closes with OK without waiting
                        ' for input.
                        If AllFiltersChoosen() Then
                            DialogResult = Windows.Forms.DialogResult.OK
                            Close()
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("DevExpress Style")
                End Try

            End If
        End If
    End Sub

    Private Sub xEBR230013_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub

    Private Sub AceptSimpleButton_Click_1(sender As Object, e As EventArgs) Handles AceptSimpleButton.Click
        Try
            ' Validation failures arrive as exceptions and are shown in an information box,
            ' leaving the dialog open for correction.
            If ValidateFilterValues() Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

End Class

End Namespace
