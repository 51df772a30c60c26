Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
Partial Public Class xEBR210012

#Region "State"
    ''' <summary>The report edited (Reportinfo); Load creates a blank one when none is given.</summary>
    Private m_ReportInfo As CLS_ReportInfo
    ''' <summary>The report's questions; the grid and the question panel are bound to this list.</summary>
    Private m_ReportQuestioninfo As List(Of CLS_ReportQuestionInfo)
    Private ReportBal As CLS_ReportBAL
    ''' <summary>True for a report not saved yet: deleting a question then only touches the list.</summary>
    Private isNew As Boolean
    ''' <summary>True while the focused row was added by Add and not accepted yet (Cancel removes it).</summary>
    Private bParameterNewRow As Boolean
    ''' <summary>The helps (id, description) the questions can use.</summary>
    Private HelpTable As DataTable
#End Region

#Region "Question panel"
    ''' <summary>
    ''' Gets the question list ready: an existing report given without its questions reads them;
    ''' the grid's help column gets the help table; the panel editors are bound to the list, so they
    ''' show and edit the focused question.
    ''' </summary>
    Private Sub LoadQuestions()
        If m_ReportQuestioninfo Is Nothing Then
            m_ReportQuestioninfo = If(Not isNew AndAlso m_ReportInfo IsNot Nothing AndAlso m_ReportInfo.Id > 0,
                                      ReportBal.GetReportVariables(m_ReportInfo.Id), Nothing)
            If m_ReportQuestioninfo Is Nothing Then m_ReportQuestioninfo = New List(Of CLS_ReportQuestionInfo)
            ParameterGridControl.DataSource = m_ReportQuestioninfo
        End If

        HelpTable = LoadHelpTable()
        BindHelpLookup(HelpRepositoryItemLookUpEdit, HelpTable)

        BindEditor(ParameterNameTextEdit, "Text", m_ReportQuestioninfo, "FilterName")
        BindEditor(DescriptionTextEdit, "Text", m_ReportQuestioninfo, "FilterPrompt")
        BindEditor(FieldTypeComboBoxEdit, "Text", m_ReportQuestioninfo, "FieldType")
        BindEditor(CompareOperatorComboBoxEdit, "Text", m_ReportQuestioninfo, "CompareOperator")
        BindEditor(DefaultValueTextEdit, "Text", m_ReportQuestioninfo, "DefaultValue")
        BindEditor(ParameterHelpTextEdit, "Tag", m_ReportQuestioninfo, "HelpId")
        BindIndex(EnvironmentVariableComboBoxEdit, m_ReportQuestioninfo, "EnvironmentVariable")
        BindYesNo(ObligatorioComboBoxEdit, m_ReportQuestioninfo, "Obligatorio")
        BindYesNo(ReadOnlyComboBoxEdit, m_ReportQuestioninfo, "SoloLectura")
        BindEditor(FiltroPadreComboBoxEdit, "EditValue", m_ReportQuestioninfo, "FiltroPadre")
        BindYesNo(AyudaMultipleComboBoxEdit, m_ReportQuestioninfo, "AyudaMultiple")
    End Sub

    Private Sub LoadEnvionmentVariables()
        LoadEnvironmentVariables(EnvironmentVariableComboBoxEdit, EnvironmentVariablesRepositoryItemLookUpEdit)
    End Sub

    Private Sub CancelControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
        CancelCurrentEdit(Sender, PropertyName)
    End Sub

    ''' <summary>The description of the focused question's help, shown in the help editor when the panel opens.</summary>
    Private Function GetHelpDescription() As String
        If ParameterGridView.DataRowCount = 0 Then Return String.Empty
        Return HelpDescription(HelpTable, ParameterGridView.GetFocusedRowCellValue("HelpId"))
    End Function

    Private Sub GetHelp(ByVal sender As Object)
        PickHelp(sender, HelpTable)
    End Sub

    Private Function StringClean(ByVal Value As Object) As String
        Return CleanName(Value)
    End Function

    ''' <summary>A report needs a name and an SQL statement; the first one missing gets the focus.</summary>
    Private Function ReportConfigurationIsValid() As Boolean
        If String.IsNullOrWhiteSpace(StringClean(ReportNameTextEdit.EditValue)) Then
            MessageBox.Show("Debe indicar el nombre del reporte.")
            ReportNameTextEdit.Focus()
            Return False
        End If
        If String.IsNullOrWhiteSpace(SqlStatementMemoEdit.Text) Then
            MessageBox.Show("Debe indicar la sentencia SQL del reporte.")
            SqlStatementMemoEdit.Focus()
            Return False
        End If
        If ParameterEditionPanelControl.Visible Then
            MessageBox.Show("Acepte o cancele primero la edición del parámetro.")
            Return False
        End If
        Return True
    End Function
#End Region

End Class
End Namespace
