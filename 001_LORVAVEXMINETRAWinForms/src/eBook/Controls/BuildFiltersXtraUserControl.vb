Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook.Controls
''' <summary>
''' Container of the conditions (BuildFilterXtraUserControl) of a filter being designed; turns them
''' into filter details and into the SQL condition.
''' </summary>
Public Class BuildFiltersXtraUserControl

    ''' <summary>The conditions in the order they are shown, from top to bottom.</summary>
    Public Function Filters() As List(Of BuildFilterXtraUserControl)
        Dim list As New List(Of BuildFilterXtraUserControl)
        ' Docked at the top, the control with the highest index is shown first.
        For i As Integer = FilterContainerXtraScrollableControl.Controls.Count - 1 To 0 Step -1
            Dim filter As BuildFilterXtraUserControl = TryCast(FilterContainerXtraScrollableControl.Controls(i), BuildFilterXtraUserControl)
            If filter IsNot Nothing Then list.Add(filter)
        Next
        Return list
    End Function

    ''' <summary>Only the first condition goes without the union with the previous one.</summary>
    Public Sub ArrangeFilters()
        Dim first As Boolean = True
        For Each filter As BuildFilterXtraUserControl In Filters()
            filter.FilterUnionComboBoxEdit.Visible = Not first
            first = False
        Next
    End Sub

    Public Function ConvertFiltersToLogic() As List(Of CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail)
        Dim details As New List(Of CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail)
        For Each filter As BuildFilterXtraUserControl In Filters()
            details.Add(filter.ToDetail())
        Next
        Return details
    End Function

    Public Function GenerateFilterString(ByVal UseBrackets As Boolean) As String
        Return CLS_TemplateFilters.GenerateFilterString(ConvertFiltersToLogic(), UseBrackets)
    End Function

    ''' <summary>
    ''' The condition for a query over several books: each field goes with the alias that
    ''' TablesAlias gives to its book's table ("[table]" as key).
    ''' </summary>
    Public Function GenerateFilterString(ByVal TablesAlias As Hashtable) As String
        Dim details As New List(Of CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail)
        For Each filter As BuildFilterXtraUserControl In Filters()
            Dim detail As CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail = filter.ToDetail()
            Dim key As String = String.Format("[{0}]", filter.HelpTableName)
            If TablesAlias IsNot Nothing AndAlso TablesAlias.ContainsKey(key) Then detail.FieldName = String.Format("{0}.{1}", TablesAlias(key), detail.FieldName)
            details.Add(detail)
        Next
        Return CLS_TemplateFilters.GenerateFilterString(details, False)
    End Function

End Class
End Namespace
