Imports System.IO
Imports ClosedXML.Excel

Namespace BusinessLayer
''' <summary>
''' Writes tables to Excel workbooks (.xlsx) and opens them with the program the system assigns.
''' </summary>
Public Class CLS_Excel

    ''' <summary>
    ''' Saves the table as the one sheet of the workbook; a name without extension gets ".xlsx".
    ''' Returns 0, or -1 when the file could not be written.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal Table As DataTable, ByVal FileName As String) As Integer
        Try
            If Path.GetExtension(FileName) = "" Then FileName &= ".xlsx"
            Using book As New XLWorkbook
                Dim sheetName As String = If(String.IsNullOrWhiteSpace(Table.TableName), "Hoja1", Table.TableName)
                book.Worksheets.Add(Table.Copy(), Left(sheetName, 31))
                book.SaveAs(FileName)
            End Using
            Return 0
        Catch ex As Exception
            Console.WriteLine("CLS_Excel.Save2ExcelFile: {0}", ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Saves the table as FileName in the folder.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal Table As DataTable, ByVal Folder As String, ByVal FileName As String) As Integer
        Return Save2ExcelFile(Table, Path.Combine(Folder, FileName))
    End Function
    ''' <summary>
    ''' Saves the table, replacing an existing file only when Overwrite is True.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal Table As DataTable, ByVal FileName As String, ByVal Overwrite As Boolean) As Integer
        If Not Overwrite AndAlso File.Exists(FileName) Then Return -1
        Return Save2ExcelFile(Table, FileName)
    End Function

    Public Shared Sub OpenExcelFile(ByVal FileName As String)
        Process.Start(New ProcessStartInfo(FileName) With {.UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Exports the rows shown by a grid (its DataSource, a DataTable or DataView) to a workbook.
    ''' </summary>
    Public Shared Sub ExportToExcel(ByVal FileName As String, ByVal View As Object, ByVal DetailView As Object, ByVal Grid As Object, ByVal OpenFile As Boolean)
        Dim source As Object = Grid.DataSource
        Dim table As DataTable = If(TypeOf source Is DataView, CType(source, DataView).ToTable(), TryCast(source, DataTable))
        If table Is Nothing Then Throw New Exception("ExportToExcel: la cuadrícula no tiene datos para exportar.")
        If Save2ExcelFile(table, FileName) < 0 Then Throw New Exception(String.Format("ExportToExcel: no se pudo escribir [{0}].", FileName))
        If OpenFile Then OpenExcelFile(FileName)
    End Sub

End Class
End Namespace
