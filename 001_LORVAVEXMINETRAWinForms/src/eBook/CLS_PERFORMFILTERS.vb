' Builds filter strings for templates and asks the user for any filter values that are still open.
' GetTemplateFilterString loads the filter and applies environment variables. It fills the
' filter's questions from the caller's parameters and then, if questions remain, from a prompt
' built by PerformFilterInputs, before generating the final string. PerformFilterInputs creates
' one input control per detail marked Ask, stacks them on a single modal form and returns their
' values in panel order. The instance constructor only keeps a loaded filter in objFilter, and
' FilterisValidforTemplate passes straight through to the business layer.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook
    Public Class CLS_PERFORMFILTERS
        Public objFilter As CLS_TemplateFilters
        Public Const bookName As String = "TemplateFilters_Sist"

        Public Sub New()

        End Sub

        Public Sub New(ByVal filterid As Integer)
            getFilterConfig(filterid)
        End Sub

        ''' <summary>
        ''' Only a positive ID loads a filter. Otherwise, or when loading throws, objFilter stays
        ''' Nothing and the error goes only to the console.
        ''' </summary>
        Private Sub getFilterConfig(ByVal Filter_Id As Integer)
            Try
                If (Filter_Id > 0) Then
                    objFilter = New CLS_TemplateFilters(Filter_Id)
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función " + _
                                        "CLS_TEMPLATEFILTERS.getFilterConfig(" + _
                                        ex.TargetSite.Name + "): " + ex.Message)
            End Try
        End Sub

        Public Shared Function GetTemplateFilterString(ByVal filter_Id As Integer, ByVal arrParams As ArrayList, Optional UseBrackets As Boolean = True) As String
            Dim internalFilter As CLS_TemplateFilters
            Dim arrInputs As New ArrayList
 
            Dim nFilterString As String = ""
            Dim FilterString As String = ""
            Dim SearchFree As Boolean = False
            Try
                internalFilter = New CLS_TemplateFilters(filter_Id)

                If (internalFilter.FilterId > 0) Then
                    If internalFilter.HasEnvironmentVariables Then
                        internalFilter.ApplyEnvironmentVariables()
                    End If
                    If (internalFilter.HasQuestions) Then
                        If (Not arrParams Is Nothing AndAlso arrParams.Count > 0) Then
                            If internalFilter.HasQuestions Then
                                'Llenar valores del filtro con los parámetros proporcionados
                                internalFilter.FillFilter(arrParams)
                            End If

                        End If

                        ' HasQuestions is read again after filling from arrParams, so the user is
                        ' prompted only when the filter still reports open questions; the prompted
                        ' values then fill the filter the same way.
                        If internalFilter.HasQuestions Then
                            'Solicitar los valores del filtro
                            arrInputs = PerformFilterInputs(internalFilter.FilterCollection)
                            internalFilter.FillFilter(arrInputs)
                        End If

                        Return CLS_TemplateFilters.GenerateFilterString(internalFilter.FilterCollection, UseBrackets)
                    Else
                        ' With no questions, a modified query returns its stored FilterSelection
                        ' as it is, instead of a generated string.
                        If internalFilter.ModifiedQuery Then
                            Return internalFilter.FilterSelection
                        Else
                            Return CLS_TemplateFilters.GenerateFilterString(internalFilter.FilterCollection, UseBrackets)
                        End If

                    End If

                Else
                    ' Nothing is returned when the ID finds no filter (FilterId 0 or less), and
                    ' also when any step throws, after the error is shown.
                    Return Nothing
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CLS_TEMPLATEFILTERS.getTemplateFilterString: {0}", ex.Message))
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns Nothing for a null or empty collection or on error. Returns an empty list when
        ''' no detail is marked Ask or the dialog is not closed with OK.
        ''' </summary>
        Public Shared Function PerformFilterInputs(ByVal filterCollection As List(Of CLS_TemplateFilters_Detail)) As ArrayList
            Dim frm_FilterForm As Forms.xEBR230013 = Nothing
            Dim frm_FilterInput As Controls.FilterSelectionXtraUserControl
            Dim arrParameterValues As ArrayList
            Dim TotalHeight As Integer = 0
            Dim FiltersAskedCount As Integer = 0

            Try
                If Not filterCollection Is Nothing AndAlso filterCollection.Count > 0 Then
                    arrParameterValues = New ArrayList
                    For Each filterSearch As CLS_TemplateFilters_Detail In filterCollection
                        If Not filterSearch Is Nothing Then
                            If (filterSearch.Ask) Then
                                ' The form is created lazily on the first asked detail, so no
                                ' dialog appears when nothing needs input.
                                If (frm_FilterForm Is Nothing) Then
                                    frm_FilterForm = New Forms.xEBR230013
                                End If
                                frm_FilterInput = New Controls.FilterSelectionXtraUserControl
                                frm_FilterInput.FieldType = filterSearch.FieldBookType
                                frm_FilterInput.FilterPrompt = filterSearch.FieldDescription
                                frm_FilterInput.FieldName = filterSearch.FieldName
                                frm_FilterInput.FilterName = filterSearch.VariableName
                                frm_FilterInput.CompareOperator = filterSearch.Operator

                                frm_FilterForm.ClientPanel.Controls.Add(frm_FilterInput)
                                TotalHeight = frm_FilterInput.Height
                                ' Controls are stacked by index at x 35: with 40-pixel controls,
                                ' the first three sit at y 5, 45 and 85.
                                frm_FilterInput.Location = New Point(35, (FiltersAskedCount * frm_FilterInput.Height) + 5)
                                FiltersAskedCount = FiltersAskedCount + 1
                            End If
                        End If
                    Next

                    If Not frm_FilterForm Is Nothing Then
                        ' TotalHeight holds the height of the last control added, so three
                        ' 40-pixel inputs give a form height of 3 × 40 + 200 = 320.
                        frm_FilterForm.Height = FiltersAskedCount * TotalHeight + 200
                        frm_FilterForm.ShowDialog()

                        If frm_FilterForm.DialogResult = Windows.Forms.DialogResult.OK Then
                            ' Values are collected in the order the controls sit in ClientPanel.
                            ' Date (FECHA) fields give the short date string of their date editor;
                            ' all others give their trimmed text.
                            For Each cntrl As Control In frm_FilterForm.ClientPanel.Controls
                                If CType(cntrl, Controls.FilterSelectionXtraUserControl).FieldType.Trim.ToUpper = "FECHA" Then
                                    arrParameterValues.Add(CType(cntrl, Controls.FilterSelectionXtraUserControl).FilterValueDateEdit.EditValue.ToShortDateString)
                                Else
                                    arrParameterValues.Add(CType(cntrl, Controls.FilterSelectionXtraUserControl).FilterValueTextEdit.Text.Trim)
                                End If
                            Next

                        End If
                    End If
                    Return arrParameterValues
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función " + _
                                "CLS_PERFORMFILTERS.PerformFilterInputs(" + _
                                ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            Finally
                ' Once created, the form is disposed here on every path, so its values must be
                ' read before leaving the Try.
                If Not frm_FilterForm Is Nothing Then frm_FilterForm.Dispose()
            End Try

        End Function


        ''' <summary>
        ''' If the business call throws, the message is shown and the function ends without a
        ''' Return, so the caller gets False.
        ''' </summary>
        Public Shared Function FilterisValidforTemplate(ByVal FilterId As Integer, ByVal TemplateId As Integer) As Boolean
            Try
                Return CLS_TemplateFilters.FilterisValidforTemplate(FilterId, TemplateId)
            Catch ex As Exception
                MessageBox.Show("Error en la función " + _
                                "CLS_PERFORMFILTERS.FilterisValidforTemplate(" + _
                                ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

    End Class
End Namespace
