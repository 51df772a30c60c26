Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.Forms
Partial Public Class xEBD470010

#Region "Form parameters"
    ''' <summary>The dashboard edited; Nothing (as xEBD450010 passes for Add) creates a new one at load.</summary>
    Public Property DashboardInfo As CLS_DashboardInfo
        Get
            Return m_DashboardInfo
        End Get
        Set(ByVal value As CLS_DashboardInfo)
            m_DashboardInfo = value
        End Set
    End Property

    ''' <summary>The dashboard's questions; the grid and the question panel are bound to this list.</summary>
    Public Property DashboardQuestionInfo As List(Of CLS_DashboardQuestionInfo)
        Get
            Return m_DashboardQuestionInfo
        End Get
        Set(ByVal value As List(Of CLS_DashboardQuestionInfo))
            m_DashboardQuestionInfo = value
        End Set
    End Property
#End Region

#Region "Question panel"
    ''' <summary>
    ''' Gets the question list ready (an existing dashboard given without its questions reads
    ''' them); the grid's help column gets the help table and the panel editors are bound to the
    ''' list, so they show and edit the focused question.
    ''' </summary>
    Private Sub LoadQuestions()
        If m_DashboardQuestionInfo Is Nothing Then
            If Not isNew AndAlso m_DashboardInfo IsNot Nothing AndAlso m_DashboardInfo.Id > 0 Then
                m_DashboardQuestionInfo = DashboardBal.GetDashboardsVariables(m_DashboardInfo.Id)
            End If
            If m_DashboardQuestionInfo Is Nothing Then m_DashboardQuestionInfo = New List(Of CLS_DashboardQuestionInfo)
            ParameterGridControl.DataSource = m_DashboardQuestionInfo
        End If

        HelpTable = LoadHelpTable()
        BindHelpLookup(HelpRepositoryItemLookUpEdit, HelpTable)

        BindEditor(ParameterNameTextEdit, "Text", m_DashboardQuestionInfo, "FilterName")
        BindEditor(DescriptionParamTextEdit, "Text", m_DashboardQuestionInfo, "FilterPrompt")
        BindEditor(FieldTypeComboBoxEdit, "Text", m_DashboardQuestionInfo, "FieldType")
        BindEditor(CompareOperatorComboBoxEdit, "Text", m_DashboardQuestionInfo, "CompareOperator")
        BindEditor(DefaultValueTextEdit, "Text", m_DashboardQuestionInfo, "DefaultValue")
        BindEditor(ParameterHelpTextEdit, "Tag", m_DashboardQuestionInfo, "HelpId")
        BindIndex(EnvironmentVariableComboBoxEdit, m_DashboardQuestionInfo, "EnvironmentVariable")
        BindYesNo(ObligatorioComboBoxEdit, m_DashboardQuestionInfo, "Obligatorio")
        BindYesNo(ReadOnlyComboBoxEdit, m_DashboardQuestionInfo, "SoloLectura")
        BindEditor(FiltroPadreComboBoxEdit, "EditValue", m_DashboardQuestionInfo, "FiltroPadre")
        BindYesNo(AyudaMultipleComboBoxEdit, m_DashboardQuestionInfo, "AyudaMultiple")
    End Sub

    Private Sub LoadEnvionmentVariables()
        LoadEnvironmentVariables(EnvironmentVariableComboBoxEdit, EnvironmentVariablesRepositoryItemLookUpEdit)
    End Sub

    ''' <summary>
    ''' Opens the panel on the focused question; the grid and its toolbar are disabled so the row
    ''' cannot change mid-edit. The parent-filter list offers the other questions' names.
    ''' </summary>
    Private Sub EnableParamsEditingControl()
        FiltroPadreComboBoxEdit.Properties.Items.Clear()
        If m_DashboardQuestionInfo IsNot Nothing Then
            Dim Current As String = If(ParameterGridView.GetFocusedRowCellValue("FilterName"), "").ToString()
            For Each Question As CLS_DashboardQuestionInfo In m_DashboardQuestionInfo
                If Not String.IsNullOrEmpty(Question.FilterName) AndAlso String.Compare(Question.FilterName, Current, True) <> 0 _
                   AndAlso Not FiltroPadreComboBoxEdit.Properties.Items.Contains(Question.FilterName) Then
                    FiltroPadreComboBoxEdit.Properties.Items.Add(Question.FilterName)
                End If
            Next
        End If
        ParameterEditionPanelControl.Enabled = True
        ParameterEditionPanelControl.Visible = True
        ParameterGridControl.Enabled = False
        ParameterPrincipalControlToolStrip.Enabled = False
        ParameterHelpTextEdit.Text = HelpDescription(HelpTable, ParameterGridView.GetFocusedRowCellValue("HelpId"))
        ParameterNameTextEdit.Focus()
    End Sub

    ''' <summary>Closes the panel and gives the grid and its toolbar back.</summary>
    Private Sub DisableParamsEditingControl()
        ParameterEditionPanelControl.Enabled = False
        ParameterEditionPanelControl.Visible = False
        ParameterGridControl.Enabled = True
        ParameterPrincipalControlToolStrip.Enabled = True
        ParameterGridControl.RefreshDataSource()
    End Sub

    Private Sub EndControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
        EndCurrentEdit(Sender, PropertyName)
    End Sub

    Private Sub CancelControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
        CancelCurrentEdit(Sender, PropertyName)
    End Sub

    Private Sub GetHelp(ByVal sender As Object)
        PickHelp(sender, HelpTable)
    End Sub

    Private Function StringClean(ByVal Value As Object) As String
        Return CleanName(Value)
    End Function

    ''' <summary>A question needs a name, a prompt, a field type, an operator and the two Yes/No answers; the first missing gets the focus.</summary>
    Private Function ParameterConfigurationIsValid() As Boolean
        Dim Checks As New List(Of Tuple(Of Control, String)) From {
            Tuple.Create(Of Control, String)(ParameterNameTextEdit, "Debe indicar el nombre del parámetro."),
            Tuple.Create(Of Control, String)(DescriptionParamTextEdit, "Debe indicar la descripción del parámetro."),
            Tuple.Create(Of Control, String)(FieldTypeComboBoxEdit, "Debe indicar el tipo de campo del parámetro."),
            Tuple.Create(Of Control, String)(CompareOperatorComboBoxEdit, "Debe indicar el operador para comparar la respuesta del parámetro."),
            Tuple.Create(Of Control, String)(ObligatorioComboBoxEdit, "Debe seleccionar una opcion, es una pregunta obligatoria?"),
            Tuple.Create(Of Control, String)(ReadOnlyComboBoxEdit, "debe seleccionar una opcion, Es una pregunta de solo lectura?")}
        For Each Check In Checks
            If String.IsNullOrEmpty(Check.Item1.Text) Then
                MessageBox.Show(Check.Item2)
                Check.Item1.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>A dashboard needs a name and its XML design; the question panel must be closed.</summary>
    Private Function DashboardConfigurationIsValid() As Boolean
        If String.IsNullOrWhiteSpace(StringClean(NameTextEdit.EditValue)) Then
            MessageBox.Show("Debe indicar el nombre del dashboard.")
            NameTextEdit.Focus()
            Return False
        End If
        If XMLFileButtonEdit.Tag Is Nothing OrElse String.IsNullOrWhiteSpace(XMLFileButtonEdit.Tag.ToString()) Then
            MessageBox.Show("Debe seleccionar o diseñar el archivo XML del dashboard.")
            XMLFileButtonEdit.Focus()
            Return False
        End If
        If ParameterEditionPanelControl.Visible Then
            MessageBox.Show("Acepte o cancele primero la edición del parámetro.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Picks a dashboard XML file: its name goes to the editor's text and its content to Tag, from
    ''' where Save stores it.
    ''' </summary>
    Private Sub SelectFile()
        Using Dialog As New OpenFileDialog With {.Filter = "Dashboard (*.xml)|*.xml|Todos los archivos (*.*)|*.*", .Title = "Archivo XML del dashboard"}
            If Dialog.ShowDialog(Me) = DialogResult.OK Then
                XMLFileButtonEdit.Text = System.IO.Path.GetFileName(Dialog.FileName)
                XMLFileButtonEdit.Tag = System.IO.File.ReadAllText(Dialog.FileName)
            End If
        End Using
    End Sub
#End Region

End Class
End Namespace
