Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Partial Public Class xEBT130010

#Region "State"
    ''' <summary>True for a trigger not saved yet: deleting a parameter then only touches the list.</summary>
    Private isNew As Boolean
    ''' <summary>True while the focused row was added by Add and not accepted yet (Cancel removes it).</summary>
    Private bParameterNewRow As Boolean
    ''' <summary>The helps (id, description) the parameters can use.</summary>
    Private HelpTable As DataTable
#End Region

#Region "Parameter panel"
    ''' <summary>
    ''' The grid's help column gets the help table, and the panel editors are bound to the
    ''' parameter list, so they show and edit the focused parameter.
    ''' </summary>
    Private Sub LoadParameters()
        HelpTable = LoadHelpTable()
        BindHelpLookup(HelpRepositoryItemLookUpEdit, HelpTable)

        BindEditor(ParameterNameTextEdit, "Text", m_ProgramParametersInfo, "Name")
        BindEditor(DescriptionTextEdit, "Text", m_ProgramParametersInfo, "Description")
        BindEditor(FieldTypeComboBoxEdit, "Text", m_ProgramParametersInfo, "FieldType")
        BindEditor(CompareOperatorComboBoxEdit, "Text", m_ProgramParametersInfo, "Comparator")
        BindEditor(DefaultValueTextEdit, "Text", m_ProgramParametersInfo, "DefaultValue")
        BindEditor(ParameterTypeComboBoxEdit, "Text", m_ProgramParametersInfo, "Type")
        BindEditor(ParameterHelpTextEdit, "Tag", m_ProgramParametersInfo, "IdHelp")
        BindIndex(EnvironmentVariableComboBoxEdit, m_ProgramParametersInfo, "EnvironmentVariable")
        BindYesNo(ObligatorioComboBoxEdit, m_ProgramParametersInfo, "Mandatory")
        BindYesNo(ReadOnlyComboBoxEdit, m_ProgramParametersInfo, "Read_Only")
    End Sub

    Private Sub LoadEnvionmentVariables()
        LoadEnvironmentVariables(EnvironmentVariableComboBoxEdit, EnvironmentVariablesRepositoryItemLookUpEdit)
    End Sub

    ''' <summary>Closes the panel and gives the grid and its toolbar back.</summary>
    Private Sub DisableContactEditingControl()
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

    ''' <summary>The description of the focused parameter's help, shown in the help editor when the panel opens.</summary>
    Private Function GetHelpDescription() As String
        If ParameterGridView.DataRowCount = 0 Then Return String.Empty
        Return HelpDescription(HelpTable, ParameterGridView.GetFocusedRowCellValue("IdHelp"))
    End Function

    Private Sub GetHelp(ByVal sender As Object)
        PickHelp(sender, HelpTable)
    End Sub

    Private Function StringClean(ByVal Value As Object) As String
        Return CleanName(Value)
    End Function

    ''' <summary>
    ''' A trigger needs a name, a book, its script and at least one of insert, update and delete;
    ''' the first thing missing gets the focus.
    ''' </summary>
    Private Function ProcedureConfigurationIsValid() As Boolean
        If String.IsNullOrWhiteSpace(StringClean(TriggerNameTextEdit.Text)) Then
            MessageBox.Show("Debe indicar el nombre del procedimiento.")
            TriggerNameTextEdit.Focus()
            Return False
        End If
        If String.IsNullOrWhiteSpace(BookTriggerButtonEdit1.Text) Then
            MessageBox.Show("Debe indicar el book del procedimiento.")
            BookTriggerButtonEdit1.Focus()
            Return False
        End If
        If String.IsNullOrWhiteSpace(SqlStatementMemoEdit.Text) Then
            MessageBox.Show("Debe indicar la sentencia SQL del procedimiento.")
            SqlStatementMemoEdit.Focus()
            Return False
        End If
        If Not (TriggerInsertedCheckBox1.Checked OrElse TriggerUpdatedCheckBox2.Checked OrElse TriggerDeletedCheckBox3.Checked) Then
            MessageBox.Show("Debe indicar al menos un evento (alta, cambio o baja) del procedimiento.")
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
