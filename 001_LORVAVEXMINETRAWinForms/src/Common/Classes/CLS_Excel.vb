' Exports DevExpress grids, pivot grids and tree lists, and WinForms DataGridViews, to Excel
' files, and saves and restores DevExpress grid layouts as XML files. The public
' ExportAndOpenExcelFile overloads show a save dialog, pass the chosen name to an export routine
' in this class or in the business-layer CLS_Excel, and return the name, or Nothing when no name
' was chosen. For DataView and DataTable sources, the row and column counts decide whether the
' dialog also offers the older .xls format. CLS_xtraGridControl builds per-user, per-project
' layout names with GetLayoutName and keeps each layout in a Temp folder under the current
' directory. A layout only restores after SaveDevexpressLayout has written a file with the same
' name.
Imports System
Imports System.IO
Imports System.Data
Imports System.Collections.Generic

Imports System.Runtime.InteropServices.TypeLibConverter
Imports SpreadsheetGear
Imports SpreadsheetGear.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Imports System.Windows.Forms
Imports System.Windows.Forms.DataGridView


Imports LORVAVEX.EVRERA

Namespace Common.Classes

    ''' <summary>
    ''' Holds only shared methods and no state, so callers use it without an instance.
    ''' </summary>
    Public Class CLS_Excel
        ''' <summary>
        ''' Throws a plain Exception when the grid is missing or the name is empty. Otherwise it
        ''' widens every column for the export and writes either .xls or .xlsx. The Finally block
        ''' puts the widths back even if the export throws.
        ''' </summary>
        Public Shared Sub ExportDx2ExcelFile(GridControl As DevExpress.XtraGrid.GridControl, FileName As String)
            If (IsNothing(GridControl)) Then
                Throw New System.Exception("No recibí una instancia de un grid para poder exportarlo.")
            End If
            If (String.IsNullOrEmpty(FileName)) Then
                Throw New System.Exception("No recibí el nombre del archivo al cual quiere exportar.")
            End If

            ' colCount is only filled for a DataTable source, so DataView and other sources are
            ' judged by rows alone. A DataView is counted by its underlying table, not its
            ' filtered rows: a view showing 10 of 70,000 rows counts as 70,000 and is exported as
            ' .xlsx.
            Dim rowCount As Integer = 0
            Dim colCount As Integer = 0
            If (GridControl.DataSource.GetType() Is GetType(System.Data.DataView)) Then
                rowCount = DirectCast(GridControl.DataSource, System.Data.DataView).Table.Rows.Count
            ElseIf (GridControl.DataSource.GetType() Is GetType(System.Data.DataTable)) Then
                rowCount = DirectCast(GridControl.DataSource, DataTable).Rows.Count
                colCount = DirectCast(GridControl.DataSource, DataTable).Columns.Count
            Else
                rowCount = GridControl.DefaultView.RowCount
            End If
            Dim dv As GridView
            dv = New DevExpress.XtraGrid.Views.Grid.GridView
            ' dv refers to the grid's own default view, so the print options set below change the
            ' live grid and stay set after the export. Only the widths and ColumnAutoWidth are put
            ' back.
            dv = GridControl.DefaultView
            dv.OptionsPrint.PrintFooter = False
            dv.OptionsPrint.UsePrintStyles = False
            dv.OptionsPrint.ExpandAllDetails = True
            dv.OptionsPrint.ExpandAllGroups = True
            dv.OptionsPrint.PrintDetails = True
            dv.OptionsPrint.AutoWidth = False
            dv.OptionsBehavior.AutoPopulateColumns = True
            dv.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
            Dim XLSoptions As New DevExpress.XtraPrinting.XlsExportOptions
            XLSoptions.FitToPrintedPageWidth = True
            ' This second assignment means UsePrintStyles ends up True for the export.
            dv.OptionsPrint.UsePrintStyles = True
            ' The auto-width flag and every column width are captured before anything is changed,
            ' so the Finally block can restore the layout the user saw.
            Dim bColumnAutoWidth As Boolean = dv.OptionsView.ColumnAutoWidth
            Dim anchos(dv.Columns.Count - 1) As Integer
            For i = 0 To dv.Columns.Count - 1
                anchos(i) = dv.Columns(i).Width
            Next
            ' Auto width is switched off first; otherwise the grid would refit the columns into
            ' the view and ignore the widths set in the loop below.
            dv.OptionsView.ColumnAutoWidth = False
            Try
                Dim contador As Integer = dv.Columns.Count
                For i = 0 To contador - 1
                    ' Each column gets its best-fit width plus 70 pixels of padding, so a column
                    ' whose best width is 80 is exported at 150.
                    dv.Columns(i).Width = dv.Columns(i).GetBestWidth() + 70
                Next
                ' The .xls writer is used only within 65,000 rows and 255 columns, and only when
                ' the name does not contain ".xlsx" (a case-sensitive test). A DataTable with 300
                ' columns goes to ExportToXlsx even if the user picked a ".xls" name; the name
                ' itself is not changed.
                If rowCount <= 65000 AndAlso colCount <= 255 AndAlso Not (FileName.Contains(".xlsx")) Then
                    dv.ExportToXls(FileName, XLSoptions)
                Else
                    GridControl.ExportToXlsx(FileName)
                End If
            Finally
                ' Math.Min keeps the restore inside both the saved array and the current column
                ' collection, in case the number of columns changed during the export.
                For i = 0 To Math.Min(anchos.Length, dv.Columns.Count) - 1
                    dv.Columns(i).Width = anchos(i)
                Next
                ' The column widths and auto width setting the grid had before the export are restored.
                dv.OptionsView.ColumnAutoWidth = bColumnAutoWidth
            End Try
        End Sub

        ''' <summary>
        ''' Offers both .xls and .xlsx, with .xls as the default. The dialog result is not checked:
        ''' a cancelled dialog leaves FileName empty, and callers treat an empty name as "do
        ''' nothing".
        ''' </summary>
        Public Shared Function AskForExcelFileNameToSave() As String
            Dim SaveFile As New System.Windows.Forms.SaveFileDialog
            Dim FileName As String = ""
            With SaveFile
                .DefaultExt = "xls"
                .Filter = "Documentos de Excel 97(*.xls)|*.xls|Documentos de Excel(*.xlsx)|*.xlsx"
                .RestoreDirectory = True
                .Title = "Indique el nombre del archivo a guardar."
                .ShowDialog()
                AskForExcelFileNameToSave = .FileName
            End With
        End Function

        ''' <summary>
        ''' Offers only .xlsx, for data that exceeds the .xls limits checked by the callers.
        ''' </summary>
        Public Shared Function AskForExcelFileNameToSave2() As String
            Dim SaveFile As New System.Windows.Forms.SaveFileDialog
            Dim FileName As String = ""
            With SaveFile
                .DefaultExt = "xlsx"
                .Filter = "Documentos de Excel(*.xlsx)|*.xlsx"
                .RestoreDirectory = True
                .Title = "Indique el nombre del archivo a guardar."
                .ShowDialog()
                AskForExcelFileNameToSave2 = .FileName
            End With
        End Function


        ''' <summary>
        ''' Counts the data in the same way as ExportDx2ExcelFile. Above 65,000 rows or 255 columns
        ''' the user can only choose .xlsx. Otherwise both formats are offered, and the name decides
        ''' the format inside ExportDx2ExcelFile.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(GridControl As DevExpress.XtraGrid.GridControl) As String
            Dim strFileName As String = Nothing
            Dim FileName As String = ""

            Dim rowCount As Integer = 0
            Dim colCount As Integer = 0
            If (GridControl.DataSource.GetType() Is GetType(System.Data.DataView)) Then
                rowCount = DirectCast(GridControl.DataSource, System.Data.DataView).Table.Rows.Count
            ElseIf (GridControl.DataSource.GetType() Is GetType(System.Data.DataTable)) Then
                rowCount = DirectCast(GridControl.DataSource, DataTable).Rows.Count
                colCount = DirectCast(GridControl.DataSource, DataTable).Columns.Count
            Else
                rowCount = GridControl.DefaultView.RowCount
            End If

            If rowCount > 65000 OrElse colCount > 255 Then
                FileName = AskForExcelFileNameToSave2()
            Else
                FileName = AskForExcelFileNameToSave()
            End If
            ' An empty name means the dialog was cancelled: nothing is exported or opened, and
            ' Nothing is returned.
            If (Not String.IsNullOrEmpty(FileName)) Then
                ExportDx2ExcelFile(GridControl, FileName)
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(FileName)
                strFileName = FileName
            Else
                ' no file selected.
            End If
            Return strFileName
        End Function

        ''' <summary>
        ''' Unlike the single-grid overload, this one has no fallback for sources other than
        ''' DataView and DataTable. For those the counts stay 0, so the dialog that allows .xls is
        ''' always shown. The export, including the master and detail views, is handed to the
        ''' business-layer ExportToExcel. Opening the file is not done here.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(GridControl As DevExpress.XtraGrid.GridControl, DataView As GridView, DetailDataView As GridView) As String
            Dim strFileName As String = Nothing
            Dim FileName As String = ""

            Dim rowCount As Integer = 0
            Dim colCount As Integer = 0
            If (GridControl.DataSource.GetType() Is GetType(System.Data.DataView)) Then
                rowCount = DirectCast(GridControl.DataSource, System.Data.DataView).Table.Rows.Count
            ElseIf (GridControl.DataSource.GetType() Is GetType(System.Data.DataTable)) Then
                rowCount = DirectCast(GridControl.DataSource, DataTable).Rows.Count
                colCount = DirectCast(GridControl.DataSource, DataTable).Columns.Count
            End If

            ' The same limits as above decide whether .xls may be offered.
            If rowCount > 65000 OrElse colCount > 255 Then
                FileName = AskForExcelFileNameToSave2()
            Else
                FileName = AskForExcelFileNameToSave()
            End If
            If (Not String.IsNullOrEmpty(FileName)) Then
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.ExportToExcel(FileName, DataView, DetailDataView, GridControl, False)
                strFileName = FileName
            Else
                ' no file selected.
            End If
            Return strFileName
        End Function

        ''' <summary>
        ''' Writes the pivot grid as .xls with the WYSIWYG export type, so the file mirrors the
        ''' on-screen layout. The extension is not checked here.
        ''' </summary>
        Public Shared Sub ExportDx2ExcelFile(GridControl As DevExpress.XtraPivotGrid.PivotGridControl, FileName As String)
            If (IsNothing(GridControl)) Then
                Throw New System.Exception("No recibí una instancia de un grid para poder exportarlo.")
            End If
            If (String.IsNullOrEmpty(FileName)) Then
                Throw New System.Exception("No recibí el nombre del archivo al cual quiere exportar.")
            End If

            Dim Options As New DevExpress.XtraPrinting.XlsExportOptionsEx()
            Options.ExportType = DevExpress.Export.ExportType.WYSIWYG

            GridControl.ExportToXls(FileName, Options)

        End Sub

        ''' <summary>
        ''' Writes the pivot grid as .xlsx with default options. It has the same argument checks as
        ''' the .xls variant.
        ''' </summary>
        Public Shared Sub ExportDx2XslxFile(GridControl As DevExpress.XtraPivotGrid.PivotGridControl, FileName As String)
            If (IsNothing(GridControl)) Then
                Throw New System.Exception("No recibí una instancia de un grid para poder exportarlo.")
            End If
            If (String.IsNullOrEmpty(FileName)) Then
                Throw New System.Exception("No recibí el nombre del archivo al cual quiere exportar.")
            End If

            GridControl.ExportToXlsx(FileName)

        End Sub


        ''' <summary>
        ''' Always shows the dialog that allows both formats, because pivot data is not counted.
        ''' Field 1 is best-fitted before the export and set back to 140 pixels after the file is
        ''' opened, so the grid needs at least two fields.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(GridControl As DevExpress.XtraPivotGrid.PivotGridControl) As String
            Dim strFileName As String = Nothing
            Dim FileName As String = AskForExcelFileNameToSave()
            If (Not String.IsNullOrEmpty(FileName)) Then
                GridControl.Fields(1).BestFit()
                ' InStr is case-sensitive here, so "DATA.XLSX" would be written by the .xls
                ' routine.
                If InStr(FileName, ".xlsx") > 0 Then
                    ExportDx2XslxFile(GridControl, FileName)
                Else
                    ExportDx2ExcelFile(GridControl, FileName)
                End If
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(FileName)
                GridControl.Fields(1).Width = 140
                strFileName = FileName
            Else
                ' no file selected.
            End If
            Return strFileName
        End Function


        ''' <summary>
        ''' Chooses the format from the extension without regard to case: "a.XLSX" becomes .xlsx,
        ''' and any other name becomes .xls.
        ''' </summary>
        Public Shared Sub ExportDx2ExcelFile(TreeList As DevExpress.XtraTreeList.TreeList, FileName As String)
            If (IsNothing(TreeList)) Then
                Throw New System.Exception("No recibí una instancia de un grid para poder exportarlo.")
            End If
            If (String.IsNullOrEmpty(FileName)) Then
                Throw New System.Exception("No recibí el nombre del archivo al cual quiere exportar.")
            End If
            If FileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) Then
                TreeList.ExportToXlsx(FileName)
            Else
                TreeList.ExportToXls(FileName)
            End If

        End Sub

        ''' <summary>
        ''' Shows the dialog that allows both formats and lets the extension of the chosen name
        ''' decide the format.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(TreeList As DevExpress.XtraTreeList.TreeList) As String
            Dim strFileName As String = Nothing
            Dim FileName As String = AskForExcelFileNameToSave()
            If (Not String.IsNullOrEmpty(FileName)) Then
                ExportDx2ExcelFile(TreeList, FileName)
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(FileName)
                strFileName = FileName
            Else
                ' no file selected.
            End If
            Return strFileName
        End Function
        ''' <summary>
        ''' Copies the visible columns and rows of a DataGridView into a new DataTable. It then
        ''' hands that table to the business-layer Save2ExcelFile. Any failure is written to the
        ''' console and thrown again to the caller.
        ''' </summary>
        Public Shared Function Export2ExcelFile(dgvData As DataGridView, Filename As String) As Integer
            Try
                Dim objRow As DataGridViewRow
                Dim objRowNew As DataRow
                Dim dtTemp As DataTable

                Dim objColumn As DataGridViewColumn

                If dgvData IsNot Nothing AndAlso Not String.IsNullOrEmpty(Filename) Then
                    dtTemp = New DataTable

                    ' Only a source whose type is exactly DataTable takes this path. A DataView or
                    ' BindingSource source falls to the Else branch.
                    If dgvData.DataSource IsNot Nothing AndAlso GetType(DataTable).Equals(dgvData.DataSource.GetType()) Then
                        For Each objColumn In dgvData.Columns
                            If objColumn.Visible Then
                                ' Columns bound to a field of the source keep that field's data
                                ' type. Any other visible column is added untyped, under its
                                ' DataPropertyName; an empty name makes ADO.NET generate a default
                                ' column name.
                                If objColumn.DataPropertyName IsNot Nothing AndAlso Not objColumn.DataPropertyName.Trim = "" AndAlso CType(dgvData.DataSource, DataTable).Columns.Contains(objColumn.DataPropertyName) Then
                                    dtTemp.Columns.Add(objColumn.DataPropertyName, DirectCast(dgvData.DataSource, DataTable).Columns(objColumn.DataPropertyName).DataType)
                                Else
                                    dtTemp.Columns.Add(objColumn.DataPropertyName)
                                End If
                            End If
                        Next

                        For Each objRow In dgvData.Rows
                            If objRow.Visible AndAlso Not IsNothing(objRow.DataBoundItem) Then
                                ' ImportRow copies the bound row and keeps only the values whose
                                ' column names exist in dtTemp. This drops hidden and unbound
                                ' source fields. Rows without a bound item, such as the new-row
                                ' placeholder, are skipped.
                                dtTemp.ImportRow(CType(objRow.DataBoundItem, System.Data.DataRowView).Row)
                            End If
                        Next
                    Else
                        ' Without a DataTable source, only visible columns that have a
                        ' DataPropertyName are exported, as untyped (string) columns.
                        For Each objColumn In dgvData.Columns
                            If objColumn.DataPropertyName IsNot Nothing AndAlso Not objColumn.DataPropertyName.Trim = "" AndAlso objColumn.Visible Then
                                dtTemp.Columns.Add(objColumn.DataPropertyName)
                            End If
                        Next

                        For Each objRow In dgvData.Rows
                            If objRow.Visible Then
                                objRowNew = dtTemp.NewRow

                                ' Each temp column is filled by searching the grid columns for the
                                ' visible one with the same DataPropertyName, so each row costs
                                ' columns times columns comparisons. When two visible columns
                                ' share a name, the first one wins.
                                For Each objDataColumn As DataColumn In dtTemp.Columns
                                    Try
                                        ' The cell is looked up through the visible grid column
                                        ' whose DataPropertyName names this column.
                                        For Each objColumn In dgvData.Columns
                                            If objColumn.Visible AndAlso objColumn.DataPropertyName = objDataColumn.ColumnName Then
                                                objRowNew(objDataColumn.ColumnName) = objRow.Cells(objColumn.Index).Value
                                                Exit For
                                            End If
                                        Next
                                    Catch ex As Exception
                                        Throw
                                    End Try
                                Next

                                dtTemp.Rows.Add(objRowNew)
                            End If

                        Next
                    End If


                    If dtTemp IsNot Nothing Then
                        LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(dtTemp, Filename, True)
                    End If
                Else
                    ' Reached when the grid is Nothing or the name is empty; the Catch below logs
                    ' it and throws it again.
                    Throw New Exception("Save2ExcelFile: No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("ModFunctions.Save2ExcelFile: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Shows the dialog that allows both formats, writes through Export2ExcelFile, and then
        ''' opens the file.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(dgvData As DataGridView) As String
            Dim strFileName As String = Nothing
            Dim FileName As String = AskForExcelFileNameToSave()
            If (Not String.IsNullOrEmpty(FileName)) Then
                Export2ExcelFile(dgvData, FileName)
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(FileName)
                strFileName = FileName
            Else
                ' no file selected.
            End If
            Return strFileName
        End Function

    End Class

    ''' <summary>
    ''' Saves and restores GridView layouts under names built by GetLayoutName. It has no fields, so
    ''' any instance behaves the same.
    ''' </summary>
    Public Class CLS_xtraGridControl
        ''' <summary>
        ''' Looks for Temp\v&lt;name in lowercase&gt;.xml under the current directory. It returns
        ''' False when no file exists, and also when an exception occurs after the message box is
        ''' shown. After a restore, the view's column set is matched back to the columns it had
        ''' before.
        ''' </summary>
        Public Function RestoreDevexpressLayout(LayoutName As String, gv As GridView) As Boolean
            Dim bRet As Boolean
            Try
                Dim strTempFolderPath As String = Path.Combine(Environment.CurrentDirectory, "Temp")
                Dim strLayoutFilePath As String = Path.Combine(strTempFolderPath, String.Format("v{0}.xml", LayoutName.ToLower()))
                If File.Exists(strLayoutFilePath) Then
                    ' Records FieldName, Caption and Visible of every column before the restore,
                    ' because the XML may add or drop columns.
                    Dim LayoutColumns As New List(Of GridColumn)
                    For Each col As GridColumn In gv.Columns
                        LayoutColumns.Add(
                            New GridColumn() With {
                                .FieldName = col.FieldName,
                                .Caption = col.Caption,
                                .Visible = col.Visible
                            }
                        )
                    Next

                    gv.RestoreLayoutFromXml(strLayoutFilePath, DevExpress.Utils.OptionsLayoutBase.FullLayout)

                    Dim FinalColumns As New List(Of GridColumn)
                    For Each col As GridColumn In gv.Columns
                        FinalColumns.Add(
                            New GridColumn() With {
                                .FieldName = col.FieldName,
                                .Caption = col.Caption,
                                .Visible = col.Visible
                            }
                        )
                    Next

                    ' Any column present after the restore but absent before came only from the
                    ' saved file. Such columns are removed below. For example, if the grid had A
                    ' and B and the restore leaves A and C, then C is removed.
                    Dim ColumnsRemoved As New List(Of GridColumn)
                    For Each FinalColumn As GridColumn In FinalColumns
                        Dim LayoutColumn = LayoutColumns.Find(Function(x) x.FieldName = FinalColumn.FieldName)
                        If LayoutColumn Is Nothing Then
                            ColumnsRemoved.Add(FinalColumn)
                        End If
                    Next

                    ' Any column present before but missing after the restore is re-added below as
                    ' a new column. Continuing the example, B comes back with its field name,
                    ' caption and visibility, but not its width or other settings.
                    Dim ColumnsToHide As New List(Of GridColumn)
                    For Each LayoutColumn As GridColumn In LayoutColumns
                        Dim FinalColumn = FinalColumns.Find(Function(x) x.FieldName = LayoutColumn.FieldName)
                        If FinalColumn Is Nothing Then
                            ColumnsToHide.Add(LayoutColumn)
                        End If
                    Next

                    ColumnsRemoved.ForEach(Sub(iColumn)
                                               Dim colAux As GridColumn = gv.Columns.ColumnByFieldName(iColumn.FieldName)
                                               If (colAux IsNot Nothing) Then
                                                   gv.Columns.Remove(colAux)
                                               End If
                                           End Sub)

                    ColumnsToHide.ForEach(Sub(iColumn)
                                              gv.Columns.Add(iColumn)
                                          End Sub)

                    ' Auto width is switched off so the widths loaded from the layout are kept.
                    ' BestFitMaxRowCount is set to -1 for later best-fit calls.
                    gv.OptionsView.ColumnAutoWidth = False
                    gv.BestFitMaxRowCount = -1
                    bRet = True
                Else
                    bRet = False
                End If

            Catch ex As Exception
                MessageBox.Show("RestoreDevexpressLayout" + ex.Message)
            End Try
            Return bRet
        End Function

        ''' <summary>
        ''' Creates the Temp folder if needed and writes the full layout to the same path that
        ''' RestoreDevexpressLayout reads. It returns False, after a message box, if writing fails.
        ''' </summary>
        Public Function SaveDevexpressLayout(LayoutName As String, gv As GridView) As Boolean
            Dim bRet As Boolean
            Try
                Dim strTempFolderPath As String = Path.Combine(Environment.CurrentDirectory, "Temp")
                If Not Directory.Exists(strTempFolderPath) Then
                    Directory.CreateDirectory(strTempFolderPath)
                End If
                Dim strLayoutFilePath As String = Path.Combine(strTempFolderPath, String.Format("v{0}.xml", LayoutName.ToLower()))
                gv.SaveLayoutToXml(strLayoutFilePath, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                bRet = True
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveDevexpressLayout: {0}", ex.Message))
            End Try
            Return bRet
        End Function

        ''' <summary>
        ''' A blank BaseName returns False without touching any file. Otherwise the name is built
        ''' with GetLayoutName.
        ''' </summary>
        Public Function RestoreDevexpressLayout(BaseName As String, ExtraValues As String, gv As GridView) As Boolean
            Dim bRet As Boolean
            If Not String.IsNullOrWhiteSpace(BaseName) Then
                bRet = RestoreDevexpressLayout(GetLayoutName(BaseName, ExtraValues), gv)
            End If
            Return bRet
        End Function

        ''' <summary>
        ''' Uses the same name building as the restore overload, so a save and a restore with equal
        ''' arguments use the same file.
        ''' </summary>
        Public Function SaveDevexpressLayout(BaseName As String, ExtraValues As String, gv As GridView) As Boolean
            Dim bRet As Boolean
            If Not String.IsNullOrWhiteSpace(BaseName) Then
                bRet = SaveDevexpressLayout(GetLayoutName(BaseName, ExtraValues), gv)
            End If
            Return bRet
        End Function

        ''' <summary>
        ''' Joins the cleaned base name, the user's login, the project code and, if present, the
        ''' extra values with underscores. Underscores are stripped from the base name before
        ''' cleaning, so its part of the name never adds extra separators.
        ''' </summary>
        Public Shared Function GetLayoutName(BaseName As String, ExtraValues As String) As String
            Dim strBaseName As String = If(String.IsNullOrWhiteSpace(BaseName), String.Empty, Funciones.RemoveSpecialCharacters(BaseName.Trim().Replace("_", String.Empty)))
            Dim strValues As String = If(String.IsNullOrWhiteSpace(ExtraValues), String.Empty, Funciones.RemoveSpecialCharacters(ExtraValues.Trim()))
            ' Only one leading and one trailing underscore are removed, so the values never add an
            ' empty segment. A value of just "_" becomes empty and is then left out.
            If strValues.StartsWith("_") Then
                strValues = strValues.Substring(1, strValues.Length - 1)
            End If
            If strValues.EndsWith("_") Then
                strValues = strValues.Substring(0, strValues.Length - 1)
            End If

            ' For example, base "VentasMes", login "user1", project "P1" and values "X" give
            ' "VentasMes_user1_P1_X", which the file methods store as "vventasmes_user1_p1_x.xml".
            With New System.Text.StringBuilder
                .AppendFormat("{0}_{1}_{2}", strBaseName, [GLOBAL].gUsuario.Login, [GLOBAL].CONFIG.ProjectCode)
                If Not String.IsNullOrWhiteSpace(strValues) Then
                    .AppendFormat("_{0}", strValues)
                End If
                Return .ToString()
            End With

        End Function
    End Class
End Namespace
