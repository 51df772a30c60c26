' Rebuilds a workspace's data table from its report's stored SQL. Refresh reloads the report query
' and collects answers for the report's variables through CLS_Report.LoadReportAnswers. It
' substitutes those answers into the SQL as quoted literals, saves the chosen filter text to the
' session workspace, and then calls ReBuildTable. ModifyTables builds an answered statement
' through CLS_Report.AnswerReportQuestions instead. Both methods report errors in message boxes
' and do not throw to the caller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.EC290060
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Text

Namespace eBook

    Public Class WorkSpace
        ''' <summary>
        ''' WorkSpace.SqlStatement only decides whether any work happens. The statement that is
        ''' actually rebuilt comes from the report record fetched by ReportId.
        ''' </summary>
        Public Shared Sub Refresh(ByVal WorkSpace As CLS_WorkSpace)
            Dim ErrorCode As Integer = 0
            Dim ErrorLine As Integer = 0
            Try
                Dim SqlStatement As String = WorkSpace.SqlStatement
                If String.IsNullOrEmpty(SqlStatement) = False Then
                    Dim ReportBal As New BusinessLayer.CLS_ReportBAL
                    Dim ReportInfo As CLS_ReportInfo = ReportBal.GetReport(WorkSpace.ReportId)

                    ' A missing report throws, and the Catch below turns that into a message box.
                    If ReportInfo IsNot Nothing Then
                        SqlStatement = ReportInfo.SQLStatement.Trim
                        ' Each # becomes a single quote, and double spaces are collapsed in one
                        ' pass. Because of the single pass, three or four spaces still leave two.
                        SqlStatement = Replace(SqlStatement, "#", "'")
                        SqlStatement = Replace(SqlStatement, "  ", " ")
                        Dim ReportVariables As List(Of CLS_ReportQuestionInfo) = ReportBal.GetReportVariables(WorkSpace.ReportId)
                        If ReportVariables IsNot Nothing AndAlso ReportVariables.Count > 0 Then
                            Dim AreAllAnswersPresent As Boolean = False
                            ' LoadReportAnswers is expected to set the flag. If it is still False
                            ' afterwards, the Sub exits without saving or rebuilding anything.
                            Dim ReportAnswers As Hashtable = CLS_Report.LoadReportAnswers(Nothing, ReportVariables, New ArrayList, AreAllAnswersPresent)
                            Dim FilterSelection As New StringBuilder

                            If AreAllAnswersPresent = True Then
                                For Each ReportVariable As CLS_ReportQuestionInfo In ReportVariables
                                    With ReportVariable
                                        ' FECHA fields are shown as a short date in the filter
                                        ' text. In the SQL they become a quoted MM/dd/yyyy literal
                                        ' with a zero-padded month and day.
                                        If String.Compare(.FieldType, "FECHA", True) = 0 Then
                                            FilterSelection.Append(String.Format("{0}: {1}  ", .FilterPrompt, ReportAnswers.Item(.FilterName).ToShortDateString))
                                            ' The placeholder must appear in the SQL as the
                                            ' trimmed, upper-case filter name, because Replace is
                                            ' case-sensitive here and changes every occurrence.
                                            SqlStatement = Replace(SqlStatement, .FilterName.Trim.ToUpper, "'" & Format(ReportAnswers.Item(.FilterName), "MM/dd/yyyy") & "'")
                                        Else
                                            FilterSelection.Append(String.Format("{0}: {1}  ", .FilterPrompt, ReportAnswers.Item(.FilterName)))
                                            Dim Answer As Object = ReportAnswers.Item(.FilterName)
                                            ' Single quotes inside the answer are doubled so that
                                            ' the value stays one SQL literal. For example, it's
                                            ' becomes 'it''s'.
                                            If Answer IsNot Nothing AndAlso Not TypeOf Answer Is DBNull Then Answer = Replace(CStr(Answer), "'", "''")
                                            SqlStatement = Replace(SqlStatement, .FilterName.Trim.ToUpper, "'" & Answer & "'")
                                        End If
                                    End With
                                Next
                            Else
                                Exit Sub
                            End If
                            ' The filter text is saved only when at least one variable was
                            ' appended. The session record is created on first use and is stamped
                            ' with the report id and the current user's initials before Save.
                            If Not String.IsNullOrEmpty(FilterSelection.ToString) Then
                                If WorkSpace.SessionWorkSpaceInfo Is Nothing Then WorkSpace.SessionWorkSpaceInfo = New CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace
                                With WorkSpace.SessionWorkSpaceInfo
                                    .FilterSelection = FilterSelection.ToString
                                    .ReportId = WorkSpace.ReportId
                                    .UserInitials = gUsuario.Iniciales
                                    .Save()
                                End With
                            End If

                        End If

                    Else
                        Throw New Exception("No se recibió el parámetro de reporte")
                    End If
                    ' This line also runs for reports without variables, so their cleaned SQL is
                    ' rebuilt without substitution.
                    WorkSpace.ReBuildTable(SqlStatement)
                Else
                    MessageBox.Show("No encontré el estatuto para reconstruir el workspace.")
                End If

            Catch ex As Exception
                MessageBox.Show("Refresh: " & ex.Message)
            End Try
        End Sub
        Public Shared Sub ModifyTables(ByVal WorkSpace As CLS_WorkSpace)

            Try
                Dim SqlStatement As String = WorkSpace.SqlStatement
                If String.IsNullOrEmpty(SqlStatement) = False Then
                    Dim ReportClass As New CLS_Report
                    Dim ReportBal As New BusinessLayer.CLS_ReportBAL
                    Dim ReportInfo As CLS_ReportInfo = ReportBal.GetReport(WorkSpace.ReportId)
                    Dim ReportQuestions As List(Of CLS_ReportQuestionInfo) = ReportBal.GetReportVariables(WorkSpace.ReportId)

                    ' ReportInfo is used here without a Nothing check, so a missing report ends in
                    ' an exception that the Catch below shows in a message box.
                    SqlStatement = ReportClass.AnswerReportQuestions(Nothing, ReportInfo.SQLStatement, ReportQuestions, Nothing)
                Else
                    MessageBox.Show("No encontré el estatuto para reconstruir el workspace.")
                End If

            Catch ex As Exception
                MessageBox.Show("ModifyTables: " & ex.Message)
            End Try

        End Sub

    End Class
End Namespace
