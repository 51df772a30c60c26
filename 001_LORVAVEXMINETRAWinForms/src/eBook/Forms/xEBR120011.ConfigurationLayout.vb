' Serializes the report designer's current on-screen setup into one XML string. The data comes
' from the complementary book list, the book relation editors, the field and filter panels and the
' selected-fields grid. Each of these is copied into typed tables of ReportDataSet1. The dataset
' is written with its schema to a temporary file, read back as text and the file is removed, so
' the caller receives the XML string and no file is left behind.
Imports System.IO
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.Core.BusinessObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Reports

Namespace eBook.Forms
    Partial Public Class xEBR120011

        ''' <summary>
        ''' The result depends on the controls' current state, so it must be called after the panels
        ''' are populated. It can throw on bad casts or missing grid columns.
        ''' </summary>
        Private Function GenerateReportConfigurationLayout() As String
            ' Clearing first keeps rows from an earlier call out of the result, so each call
            ' yields a single snapshot.
            ReportDataSet1.Clear()
            Dim generalRow As ReportsDataSet.GeneralRow
            generalRow = ReportDataSet1.General.NewGeneralRow
            generalRow.MasterBookId = MasterBookId
            ReportDataSet1.General.Rows.Add(generalRow)

            Dim dt As DataTable = CType(Me.ComplementaryTreeList.DataSource, DataTable)
            ' An empty filter and sort with CurrentRows returns every non-deleted row in table
            ' order, so rows removed in the tree list are left out.
            Dim rows() As DataRow = dt.Select("", "", DataViewRowState.CurrentRows)
            If rows IsNot Nothing Then
                If rows.Length > 0 Then
                    For Each row As DataRow In rows
                        Dim row2 As ReportsDataSet.ComplementaryBooksRow = ReportDataSet1.ComplementaryBooks.NewComplementaryBooksRow()
                        ' The first column of the tree list's table must be convertible to Short,
                        ' because it is stored as the book id.
                        Dim item1 As Short = CType(row(0), Short)
                        row2.BookId = item1
                        ReportDataSet1.ComplementaryBooks.Rows.Add(row2)
                    Next
                    ' This loop sits inside the length check, so relation editors are recorded
                    ' only when at least one complementary book exists.
                    For Each control In Me.BookRelationsXtraUserControl1.RelationConainerXtraScrollableControl.Controls
                        Dim row2 As ReportsDataSet.BookRelationXtraUserControlRow = ReportDataSet1.BookRelationXtraUserControl.NewBookRelationXtraUserControlRow()
                        With row2
                            ' Every child of these containers is cast to the expected user control
                            ' type. Any other control type placed there raises
                            ' InvalidCastException.
                            Dim user As Controls.BookRelationXtraUserControl = CType(control, Controls.BookRelationXtraUserControl)

                            .MasterBookId = user.MasterBookId
                            .ComplementaryBookId = user.ComplementaryBookId

                            .ComplementaryBookFieldsLookUpEdit = user.ComplementaryBookFieldsLookUpEdit.EditValue
                            .MasterBookFieldsLookUpEdit = user.MasterBookFieldsLookUpEdit.EditValue
                        End With
                        ReportDataSet1.BookRelationXtraUserControl.Rows.Add(row2)
                    Next
                End If
            End If

            For Each control In Me.FilterSplitContainerControl.Panel1.Controls
                Dim row2 As ReportsDataSet.BookFieldsXtraUserControlRow = ReportDataSet1.BookFieldsXtraUserControl.NewBookFieldsXtraUserControlRow()

                With row2
                    Dim user As Controls.BookFieldsXtraUserControl = CType(control, Controls.BookFieldsXtraUserControl)
                    .BookId = user.BookId
                End With
                ReportDataSet1.BookFieldsXtraUserControl.Rows.Add(row2)
            Next
            For Each control In Me.BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl.Controls
                Dim row2 As ReportsDataSet.BuildFilterXtraUserControlRow = ReportDataSet1.BuildFilterXtraUserControl.NewBuildFilterXtraUserControlRow()

                With row2
                    Dim user As Controls.BuildFilterXtraUserControl = CType(control, Controls.BuildFilterXtraUserControl)

                    .AskFilterCheckEdit = user.AskFilterCheckEdit.EditValue
                    .EnvironmentVariablesComboBoxEdit = user.EnvironmentVariablesComboBoxEdit.Text
                    .FieldNameTextEdit = user.FieldNameTextEdit.Text
                    .FilterUnionComboBoxEdit = user.FilterUnionComboBoxEdit.Text
                    .FilterValueTextEdit = user.FilterValueTextEdit.Text
                    .OperatorLookUpEdit = user.OperatorLookUpEdit.EditValue
                    .FilterValueDateEdit = user.FilterValueDateEdit.EditValue
                    ' When no date is chosen, the control's own EditValue is overwritten with ""
                    ' and copied again. The row then stores "" instead of Nothing, and the visible
                    ' editor changes as a side effect.
                    If user.FilterValueDateEdit.EditValue = Nothing Then
                        user.FilterValueDateEdit.EditValue = ""
                    End If
                    .FilterValueDateEdit = user.FilterValueDateEdit.EditValue
                    .BookName = user.BookName
                    .FieldName = user.FieldName
                    .FieldDescription = user.FieldDescription
                    .SectionType = user.SectionType
                    .FieldType = user.FieldType
                    .HelpTableName = user.HelpTableName
                    .FilterName = user.FilterName
                    .DisplayAskCheckEdit = user.DisplayAskCheckEdit
                    .ShowRemoveControlButton = user.ShowRemoveControlButton
                    ' If EditValue holds a Boolean, VB converts True to -1 and False to 0.
                    .ObligatorioChekEdit = CType(user.ObligatorioCheckEdit.EditValue, Integer)
                    .SoloLecturaChekEdit = CType(user.ReadOnlyCheckEdit.EditValue, Integer)
                End With
                ReportDataSet1.BuildFilterXtraUserControl.Rows.Add(row2)
            Next

            Dim gridDT As DataTable = CType(Me.FieldsGridControl.DataSource, DataTable)

            ' Columns are read by name, so the grid's table must contain each named column.
            ' ToString.Trim turns DBNull into "" and strips padding.
            For Each newFieldsSelectedDataRow As DataRow In gridDT.Rows
                Dim row2 As ReportsDataSet.FieldsXtraUserControlRow = ReportDataSet1.FieldsXtraUserControl.NewFieldsXtraUserControlRow()
                With row2
                    .Index = newFieldsSelectedDataRow("Index").ToString.Trim
                    .BookId = newFieldsSelectedDataRow("BLOQUE").ToString.Trim
                    .ColumnName = newFieldsSelectedDataRow("NOMBLOQUE").ToString.Trim
                    .FieldName = newFieldsSelectedDataRow("CAMPO").ToString.Trim
                    .FieldType = newFieldsSelectedDataRow("FIELD_TYPE").ToString.Trim
                    ._Alias = newFieldsSelectedDataRow("ALIAS").ToString.Trim
                    .Formula = newFieldsSelectedDataRow("NOMCOL").ToString.Trim
                End With
                ReportDataSet1.FieldsXtraUserControl.Rows.Add(row2)
            Next

            Dim reportLayOutVersion As Integer = 1

            ' The Temp folder is relative to the process's current directory, so its location can
            ' change if that directory is changed at run time.
            Dim tempPath = Path.Combine(Environment.CurrentDirectory, "Temp")
            If Not Directory.Exists(tempPath) Then
                Directory.CreateDirectory(tempPath)
            End If

            Dim filePath = Path.Combine(tempPath, $"{ReportNameTextEdit.Text}.xml")
            ' Deleting any leftover file with the same report name makes the file read back
            ' contain only this call's output.
            If File.Exists(filePath) Then
                File.Delete(filePath)
            End If

            ' WriteSchema embeds the table definitions, so the string can be loaded back into a
            ' dataset with the same structure.
            ReportDataSet1.WriteXml(filePath, XmlWriteMode.WriteSchema)
            Dim reportLayOut As String = CLS_Xml.GetXMLString(filePath, "")
            ' The temporary file is removed right away. If an earlier step throws, the file stays
            ' on disk.
            File.Delete(filePath)
            Return reportLayOut
        End Function


    End Class
End Namespace
