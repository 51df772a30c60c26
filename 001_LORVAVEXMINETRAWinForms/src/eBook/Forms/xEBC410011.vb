' Lets the user build a filter from a collection of template fields. Each double click on a field
' adds one BuildFilterXtraUserControl to the scrollable container of BuildFiltersXtraUserControl1.
' When the form closes, that control turns all the conditions into the text that FilterString
' returns. UseBrackets is passed through to GenerateFilterString, and AllowVariableFilters decides
' whether each new condition shows its ask check box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
''' <summary>
''' Builds a filter over the fields given: a double click on a field adds a condition for it.
''' FilterString is the resulting condition once the dialog closes.
''' </summary>
Public Class xEBC410011

    Public Property Fields As CLS_Template_Field_Collection
    Public Property AllowVariableFilters As Boolean
    Public Property UseBrackets As Boolean = True
    ''' <summary>
    ''' Stays empty until the form closes. It is then set on every close, whichever button closed
    ''' the form.
    ''' </summary>
    Private m_FilterString As String = ""

    Public ReadOnly Property FilterString As String
        Get
            Return m_FilterString
        End Get
    End Property

    Private Sub xEBC410011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The items are the field objects themselves, and the list shows their Description.
        FieldsListBoxControl.DisplayMember = "Description"
        If Fields IsNot Nothing Then
            For Each field As CLS_Template_Fields In Fields
                FieldsListBoxControl.Items.Add(field)
            Next
        End If
    End Sub

    Private Sub FieldsListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles FieldsListBoxControl.DoubleClick
        ' Anything selected that is not a CLS_Template_Fields, or no selection at all, adds
        ' nothing.
        Dim field As CLS_Template_Fields = TryCast(FieldsListBoxControl.SelectedItem, CLS_Template_Fields)
        If field Is Nothing Then Return
        ' Ids follow the number of controls in the container: with 2 conditions present, the new
        ' one gets 3 and the name @FTRO3.
        Dim filterId As Integer = BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl.Controls.Count + 1
        ' FieldType is trimmed and upper-cased before it reaches the condition control.
        Dim filter As New BuildFilterXtraUserControl With {
            .FieldName = field.FieldName, .FieldDescription = field.Description, .SectionType = CStr(field.SectionType),
            .FieldType = field.FieldType.Trim.ToUpper, .FieldHelpId = field.HelpId, .FilterId = filterId,
            .FilterName = String.Format("@FTRO{0}", filterId), .DisplayAskCheckEdit = AllowVariableFilters, .ShowRemoveControlButton = True}
        filter.AddControl(BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl)
    End Sub

    Private Sub xEBC410011_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        m_FilterString = BuildFiltersXtraUserControl1.GenerateFilterString(UseBrackets)
    End Sub

End Class
End Namespace
