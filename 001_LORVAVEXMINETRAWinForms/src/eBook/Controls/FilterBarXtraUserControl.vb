' Builds a row of filter editors on a bar, one for each report question, either loaded by report
' id or passed in directly, and inserted ahead of the bar's original first link. Each editor's
' starting value is set in turn from the question's default, an environment variable, and then the
' caller's answer at the same position, so the last source that applies wins. Clicking the search
' button validates required fields and help-backed values and raises SearchButtonClick only when
' validation passes. Callers then read the answers through GetReportAnswers or check completeness
' with AllQuestionAnswered.
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports DevExpress.XtraBars

Namespace eBook.Controls
Public Class FilterBarXtraUserControl
    Public Event SearchButtonClick(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Assigned only by the report-id overload of LoadReportQuestions, which creates a new instance
    ''' on every call.
    ''' </summary>
    Private ReportBAL As CLS_ReportBAL
    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        If ValidateFilterValues() Then
            ' The event is raised only after validation succeeds. The sender is the bar manager, not
            ' this control.
            RaiseEvent SearchButtonClick(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Reads and writes the search button's caption directly, so the value is not stored separately
    ''' in this control.
    ''' </summary>
    Property SearchCaption() As String
        Get
            Return SearchBarButtonItem.Caption
        End Get
        Set(value As String)
            SearchBarButtonItem.Caption = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the questions for a report with no caller-supplied answers, leaving values to defaults
    ''' and environment variables.
    ''' </summary>
    Public Sub LoadReportQuestions(ReportId As Integer)
        LoadReportQuestions(ReportId, Nothing)
    End Sub
    Public Sub LoadReportQuestions(ReportId As Integer, DefaultAnswers As ArrayList)
        ReportBAL = New CLS_ReportBAL
        Dim ReportVariables As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(ReportId)
        ' When no variables come back, nothing is added, and editors from earlier loads stay on
        ' the bar untouched.
        If ReportVariables Is Nothing Then Return
        LoadReportQuestions(ReportVariables, DefaultAnswers)
    End Sub


    Public Sub LoadReportQuestions(ReportQuestions As List(Of CLS_ReportQuestionInfo))
        LoadReportQuestions(ReportQuestions, Nothing)
    End Sub
    Public Sub LoadReportQuestions(ReportQuestions As List(Of CLS_ReportQuestionInfo), DefaultAnswers As ArrayList)
        ' A null or empty list adds nothing. A non-empty list adds its editors next to any that
        ' are already present.
        If ReportQuestions Is Nothing OrElse ReportQuestions.Count = 0 Then Return

        Dim VariableIndex As Integer = 0
        ' Captured once before the loop, so every new editor is inserted before the same link and
        ' the questions keep their list order. For example, with an original link L and questions
        ' A and B, the bar ends up as A, B, L.
        Dim currentItem As BarItemLink = FilterBar.ItemLinks(0)
        For Each ReportQuestion As CLS_ReportQuestionInfo In ReportQuestions
            Dim SelectBarItem = New SelectFilterBarEditItem
            With SelectBarItem
                .eBookFieldType = ReportQuestion.FieldType
                .FieldTableName = ReportQuestion.FieldTable
                .FieldName = ReportQuestion.FieldName
                .FilterBarManager = FilterBarManager
                .FilterDescription = ReportQuestion.FilterPrompt
                .CompareOperator = ReportQuestion.CompareOperator
                .VariableName = ReportQuestion.FilterName
                .HelpId = ReportQuestion.HelpId
                .Obligatorio = ReportQuestion.Obligatorio
                .SoloLectura = ReportQuestion.SoloLectura
                .FiltroPadre = ReportQuestion.FiltroPadre
                .AyudaMultiple = ReportQuestion.AyudaMultiple
                ' Runs after every descriptive property has been copied and before any value is
                ' assigned.
                .LoadControlConfiguration()
                If Not String.IsNullOrEmpty(ReportQuestion.DefaultValue) Then
                    .EditValue = ReportQuestion.DefaultValue
                End If
                ' A positive environment variable number replaces any DefaultValue assigned just
                ' above.
                If (ReportQuestion.EnvironmentVariable > 0) Then
                    Dim variableValue As Object = CLS_EnvironmentVariables.GetEnvironmentVariableValue(CType(ReportQuestion.EnvironmentVariable, CLS_EnvironmentVariables.eVariable))
                    .EditValue = variableValue
                End If
                ' Answers are matched to questions by position. With three questions and two
                ' answers, the third editor keeps its earlier value, and a Nothing entry also
                ' leaves its editor's value unchanged.
                If Not DefaultAnswers Is Nothing AndAlso DefaultAnswers.Count > 0 Then
                    If DefaultAnswers.Count > VariableIndex AndAlso DefaultAnswers(VariableIndex) IsNot Nothing Then
                        .EditValue = DefaultAnswers(VariableIndex)
                    End If
                End If
            End With
            FilterBar.InsertItem(currentItem, SelectBarItem)
            VariableIndex = VariableIndex + 1
        Next
    End Sub

    ''' <summary>
    ''' Matches only editors whose type is exactly SelectFilterBarEditItem, so subclasses and other
    ''' bar items are skipped. Keys are trimmed and upper-cased, so names such as "fecha " and
    ''' "FECHA" collide, and Hashtable.Add throws on the second one. A Nothing value is stored as
    ''' DBNull.Value.
    ''' </summary>
    Public Function GetReportAnswers() As Hashtable
        Dim variablesAndAnswer As New Hashtable

        For Each item In FilterBar.ItemLinks
            If GetType(SelectFilterBarEditItem).Equals(item.Item.GetType) Then
                Dim filterItem As SelectFilterBarEditItem = item.Item
                variablesAndAnswer.Add(filterItem.VariableName.Trim.ToUpper, IIf(filterItem.EditValue IsNot Nothing, filterItem.EditValue, DBNull.Value))
            End If
        Next
        Return variablesAndAnswer
    End Function
    ''' <summary>
    ''' Returns False at the first editor whose value is Nothing or DBNull. An empty string counts
    ''' as answered, and a bar with no filter editors returns True.
    ''' </summary>
    Public Function AllQuestionAnswered() As Boolean
        For Each item In FilterBar.ItemLinks
            If GetType(SelectFilterBarEditItem).Equals(item.Item.GetType) Then
                Dim currentItem As SelectFilterBarEditItem = item.Item
                If currentItem.EditValue Is Nothing OrElse IsDBNull(currentItem.EditValue) Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Any thrown exception is caught and its message is shown in a MessageBox. The function then
    ''' ends without a Return, so it yields False. Items are checked in bar order, and the first
    ''' failure stops the loop.
    ''' </summary>
    Private Function ValidateFilterValues() As Boolean
        Try
            For Each item In FilterBar.ItemLinks
                If GetType(SelectFilterBarEditItem).Equals(item.Item.GetType) Then
                    Dim currentItem As SelectFilterBarEditItem = item.Item
                    ' A required editor whose type is TEXTO, NUMERO, CLAVE or FECHA fails when its
                    ' value is empty. A required editor of any other type is not checked here.
                    If (currentItem.Obligatorio = True And currentItem.eBookFieldType = "TEXTO") Then
                        If (String.IsNullOrEmpty(currentItem.EditValue)) Then
                            Throw New Exception(String.Format("el campo {0} es obligatorio", currentItem.Description))
                        End If
                    End If
                    If (currentItem.Obligatorio = True And currentItem.eBookFieldType = "NUMERO") Then
                        If (String.IsNullOrEmpty(currentItem.EditValue)) Then
                            Throw New Exception(String.Format("el campo {0} es obligatorio", currentItem.Description))
                        End If
                    End If
                    If (currentItem.Obligatorio = True And currentItem.eBookFieldType = "CLAVE") Then
                        If (String.IsNullOrEmpty(currentItem.EditValue)) Then
                            Throw New Exception(String.Format("el campo {0} es obligatorio", currentItem.Description))
                        End If
                    End If
                    If (currentItem.Obligatorio = True And currentItem.eBookFieldType = "FECHA") Then
                        If (String.IsNullOrEmpty(currentItem.EditValue)) Then
                            Throw New Exception(String.Format("el campo {0} es obligatorio", currentItem.Description))
                        End If
                    End If
                    ' The help check applies only to single-choice help. In that case, an empty
                    ' value passes for the four known types.
                    If currentItem.HelpId > 0 AndAlso Not currentItem.AyudaMultiple Then
                        Dim helpbal As New CLS_HELP
                        Dim helpinfo = New CLS_TabEstInfo
                        helpinfo = helpbal.GetHelp(currentItem.HelpId)
                        Dim existsinhelp = False
                        Select Case currentItem.eBookFieldType
                            Case "TEXTO", "CLAVE"
                                If String.IsNullOrEmpty(currentItem.EditValue) Then
                                    existsinhelp = True
                                Else
                                    ' FilterId is reset to 0 on the fetched help information
                                    ' before the value is looked up.
                                    helpinfo.FilterId = 0
                                    existsinhelp = helpbal.ChkifExistsinHelp(helpinfo, currentItem.EditValue)
                                End If
                            Case "NUMERO"
                                If String.IsNullOrEmpty(currentItem.EditValue) Then
                                    existsinhelp = True
                                Else
                                    helpinfo.FilterId = 0
                                    existsinhelp = helpbal.ChkifExistsinHelp(helpinfo, currentItem.EditValue)
                                End If
                            Case "FECHA"
                                If String.IsNullOrEmpty(currentItem.EditValue) Then
                                    existsinhelp = True
                                Else
                                    helpinfo.FilterId = 0
                                    existsinhelp = helpbal.ChkifExistsinHelp(helpinfo, currentItem.EditValue)
                                End If
                        End Select
                        ' existsinhelp starts as False and is set only by the four known type
                        ' cases. An editor of any other type with a HelpId greater than 0
                        ' therefore always fails here.
                        If existsinhelp = False Then
                            Throw New Exception(String.Format("Valor '{0}' del campo '{1}' no se encuentra dentro de las opciones disponibles de la ayuda.", currentItem.EditValue, currentItem.Description))
                        End If
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function


End Class
End Namespace
