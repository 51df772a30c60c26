' Builds one condition row and reads it back. The constructor fills the operator list with seven
' comparison operators and the environment variable names, and sets "=" and "Y" as defaults.
' AddControl uses FieldType and FieldHelpId, which the caller must set first, to choose between
' the date and text value editors and to show the help button, then docks the row. ToDetail turns
' the editors' state into a filter detail. The remove button detaches and disposes the row and
' asks the owning BuildFiltersXtraUserControl to rearrange the unions.
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.Controls
''' <summary>
''' One condition of a filter being designed: union with the previous condition (Y/O), field,
''' operator, value (a date editor for FECHA fields) or environment variable, and whether the value
''' is asked when the filter runs. AddControl puts it at the bottom of a filter container.
''' </summary>
Public Class BuildFilterXtraUserControl

    Public Property BookName As String
    Public Property FieldName As String
    Public Property FieldDescription As String
    Public Property SectionType As String
    Public Property FieldType As String = ""
    Public Property HelpTableName As String
    Public Property FilterName As String
    Public Property FilterId As Integer
    Public Property FieldHelpId As Integer
    Public Property IsExternalBook As Boolean
    Public Property DbNameByExternalBook As String

    Public Property DisplayAskCheckEdit As Boolean
        Get
            Return AskFilterCheckEdit.Visible
        End Get
        Set(value As Boolean)
            AskFilterCheckEdit.Visible = value
        End Set
    End Property

    Public Property ShowRemoveControlButton As Boolean
        Get
            Return RemoveSimpleButton.Visible
        End Get
        Set(value As Boolean)
            RemoveSimpleButton.Visible = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Each row pairs the SQL operator text, which is kept as the value, with its description,
        ' which is shown.
        Dim operators As New DataTable("Operadores")
        operators.Columns.Add("OPERADOR", GetType(String))
        operators.Columns.Add("DESCRIPCION", GetType(String))
        For Each op As String() In {New String() {"=", "Igual a"}, New String() {">", "Mayor que"}, New String() {"<", "Menor que"},
                                    New String() {">=", "Mayor igual"}, New String() {"<=", "Menor igual"}, New String() {"<>", "Diferente a"},
                                    New String() {"LIKE", "Similar a"}}
            operators.Rows.Add(op(0), op(1))
        Next
        OperatorLookUpEdit.Properties.DataSource = operators
        OperatorLookUpEdit.Properties.ValueMember = "OPERADOR"
        OperatorLookUpEdit.Properties.DisplayMember = "DESCRIPCION"
        OperatorLookUpEdit.EditValue = "="
        ' GetNames lists the members ordered by value, and ToDetail stores the selected index, so
        ' the stored number is the member's position in this list.
        For Each name As String In [Enum].GetNames(GetType(CLS_EnvironmentVariables.eVariable))
            EnvironmentVariablesComboBoxEdit.Properties.Items.Add(name)
        Next
        FilterUnionComboBoxEdit.Text = "Y"
    End Sub

    ''' <summary>Adds the condition at the bottom of the container.</summary>
    Public Function AddControl(ByVal FilterContainer As XtraScrollableControl) As Boolean
        FieldNameTextEdit.Text = If(String.IsNullOrEmpty(FieldDescription), FieldName, FieldDescription)
        ' The match ignores case and surrounding spaces, so " fecha " also picks the date editor;
        ' a Nothing type counts as empty.
        Dim isDate As Boolean = String.Compare(If(FieldType, "").Trim, "FECHA", True) = 0
        FilterValueDateEdit.Visible = isDate
        FilterValueTextEdit.Visible = Not isDate
        ' Only fields with a help id above 0 get the button that opens their help in
        ' FilterValueTextEdit_ButtonClick.
        FilterValueTextEdit.Properties.Buttons(0).Visible = FieldHelpId > 0
        ' The first condition has nothing before it to be joined with.
        FilterUnionComboBoxEdit.Visible = FilterContainer.Controls.Count > 0
        Me.Dock = DockStyle.Top
        FilterContainer.Controls.Add(Me)
        ' BringToFront moves the row to index 0, which is docked last and so appears lowest;
        ' Filters therefore reads the indexes backwards.
        Me.BringToFront()
        Return True
    End Function

    ''' <summary>The condition as the filter detail that CLS_TemplateFilters saves and turns into SQL.</summary>
    Public Function ToDetail() As CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail
        Dim detail As New CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail
        With detail
            .VariableName = If(FilterName, "")
            ' The first condition, whose union is hidden, stores an empty union; other conditions
            ' store the union text in upper case, so "y" becomes "Y".
            .Concatena = If(FilterUnionComboBoxEdit.Visible, FilterUnionComboBoxEdit.Text.Trim.ToUpper, "")
            .FieldName = If(FieldName, "")
            .FieldDescription = If(FieldDescription, "")
            .FieldBookType = If(FieldType, "").Trim.ToUpper
            .SectionType = If(SectionType, "")
            .Operator = If(CStr(OperatorLookUpEdit.EditValue), "")
            If FilterValueDateEdit.Visible Then
                ' A date is stored as text in year-month-day form with four, two and two digits;
                ' an empty or non-date value stores an empty string.
                .DefValue = If(FilterValueDateEdit.EditValue IsNot Nothing AndAlso IsDate(FilterValueDateEdit.EditValue), CDate(FilterValueDateEdit.EditValue).ToString("yyyy-MM-dd"), "")
            Else
                .DefValue = FilterValueTextEdit.Text.Trim
            End If
            .Ask = AskFilterCheckEdit.Checked
            .Obligatorio = ObligatorioCheckEdit.Checked
            .SoloLectura = ReadOnlyCheckEdit.Checked
            ' With no variable picked, SelectedIndex is -1, and Math.Max turns it into 0, the same
            ' value as picking the first name.
            .EnvironmentVariable = Math.Max(EnvironmentVariablesComboBoxEdit.SelectedIndex, 0)
            .FieldHelpId = FieldHelpId
        End With
        Return detail
    End Function

    Private Sub RemoveSimpleButton_Click(sender As Object, e As EventArgs) Handles RemoveSimpleButton.Click
        Dim container As Control = Me.Parent
        If container Is Nothing Then Return
        ' The row is taken out before ArrangeFilters runs, so the unions are worked out without it
        ' and a new top row loses its union.
        container.Controls.Remove(Me)
        ' The row's parent is the scroll container, so the owner is looked for one level above it;
        ' under any other parent, no rearrange happens.
        Dim owner As BuildFiltersXtraUserControl = TryCast(container.Parent, BuildFiltersXtraUserControl)
        If owner IsNot Nothing Then owner.ArrangeFilters()
        Me.Dispose()
    End Sub

    Private Sub FilterValueTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles FilterValueTextEdit.KeyPress
        ' For NUMERO fields, a typed key is rejected unless it is a digit, a control key such as
        ' Backspace, '.' or '-'.
        If String.Compare(If(FieldType, "").Trim, "NUMERO", True) = 0 AndAlso Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "."c AndAlso e.KeyChar <> "-"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub FilterValueTextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FilterValueTextEdit.ButtonClick
        If FieldHelpId <= 0 Then Return
        ' A help id that finds no help record leaves the value unchanged.
        Dim help As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = (New CoreFoundation.eBook.BusinessLayer.CLS_HELP).GetHelp(FieldHelpId)
        If help Is Nothing Then Return
        Dim helper As New eBook.CLS_PERFORMHELP(FilterValueTextEdit, help, False, "", 0)
        helper.PerformHelp()
    End Sub

End Class
End Namespace
