' Runs a wizard that imports spreadsheet data for a book. The user picks an Excel file, its
' worksheets are listed, a book is chosen through a lookup dialog, and the chosen sheet then
' appears in one grid beside the book's template fields in another. Page events order the work.
' Leaving the file page forward loads the workbook into dsWorksheets. Leaving the book page
' forward reads the selected sheet and the fields for mBookId. The file editor's Tag caches the
' last loaded path, so the workbook is reread only when that path changes.
Imports System.IO
Imports System.Data
Imports DevExpress.XtraEditors.Controls
Public Class xEP110021
    ''' <summary>
    ''' Set to False while the book lookup is open and set back afterwards; BooksHelp catches its
    ''' own errors, so the reset always runs.
    ''' </summary>
    Private lContinua As Boolean = True
    ''' <summary>
    ''' Book key parsed from the lookup row; it stays 0 until a book has been chosen.
    ''' </summary>
    Private mBookId As Integer
    ''' <summary>
    ''' Holds one table per worksheet; ReadWorkSheet indexes it by list position, so the tables must
    ''' keep the same order as the names in lboxWorksheets.
    ''' </summary>
    Private dsWorksheets As DataSet
    Private Sub WizardControl1_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangedEventArgs) Handles WizardControl1.SelectedPageChanged
        Try
            ' Checking again on entry keeps the Next button in step with the path, including after
            ' returning from a later page.
            If e.Page Is wpSeleccionArchivo Then
                ValidateFileExist(ebtnArchivo.Text.Trim)
            End If
            If e.PrevPage Is wpSeleccionaBook Then
                ' Only forward moves reload; going back from the book page leaves both grids as
                ' they are.
                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                    ReadWorkSheet()
                    LoadBookFieldsStructure()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("WizardControl1_SelectedPageChanged" & ex.Message)
        End Try
    End Sub
    Private Sub WizardControl1_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles WizardControl1.SelectedPageChanging
        Try
            If e.PrevPage Is wpSeleccionArchivo Then
                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                    ' Tag holds the path of the last successful load, so moving forward again with
                    ' the same path skips rereading the workbook.
                    If ebtnArchivo.Text.Trim() <> ebtnArchivo.Tag.ToString.Trim Then
                        LoadWorksheetList(ebtnArchivo.Text.Trim)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("WizardControl1_SelectedPageChanging" & ex.Message)
        End Try
    End Sub

    Private Sub ebtnArchivo_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ebtnArchivo.ButtonClick
        Try
            Dim oDialogResult As DialogResult
            Dim opDialog As New System.Windows.Forms.OpenFileDialog
            ' The dialog offers only .xls, but LoadWorksheetList also accepts a typed .xlsx path.
            opDialog.Filter = "*.xls|*.xls"
            oDialogResult = opDialog.ShowDialog()

            If oDialogResult = Windows.Forms.DialogResult.OK Then
                ebtnArchivo.Text = opDialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("ebtnArchivo_ButtonClick" & ex.Message)
        End Try
    End Sub

    Private Sub ebtnBook_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ebtnBook.ButtonClick
        lContinua = False
        BooksHelp()
        lContinua = True
    End Sub

    Private Sub ebtnBook_KeyDown(sender As Object, e As KeyEventArgs) Handles ebtnBook.KeyDown
        If e.KeyCode = Keys.F4 Then
            lContinua = False
            BooksHelp()
            lContinua = True
        End If
    End Sub

    Private Sub ebtnArchivo_TextChanged(sender As System.Object, e As System.EventArgs) Handles ebtnArchivo.TextChanged
        ValidateFileExist(ebtnArchivo.Text.Trim)
    End Sub
    Private Function ValidateFileExist(FileName As String) As Boolean
        Try
            ' The argument is overwritten with the editor's current text, so the result always
            ' reflects what is typed; a missing file disables Next on the file page.
            FileName = ebtnArchivo.Text.Trim
            If File.Exists(FileName) Then
                wpSeleccionArchivo.AllowNext = True
                Return True
            Else
                wpSeleccionArchivo.AllowNext = False
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub LoadWorksheetList(ByVal FileName As String)
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            lboxWorksheets.Items.Clear()
            Dim oWorkBook As SpreadsheetGear.IWorkbook
            Dim oWorkSheets As SpreadsheetGear.ISheets

            Dim sWorkSheetName As String
            ' The extension is compared in lower case, so "DATA.XLS" matches; any other extension
            ' leaves the list empty but still records the path in Tag.
            Select Case LCase(Path.GetExtension(FileName))
                Case ".xls", ".xlsx"
                    oWorkBook = SpreadsheetGear.Factory.GetWorkbook(FileName)
                    oWorkSheets = oWorkBook.Sheets
                    ' The whole workbook is converted to tables up front, so picking a sheet later
                    ' needs no file access.
                    dsWorksheets = oWorkBook.GetDataSet(CType(7, SpreadsheetGear.Data.GetDataFlags))
                    Dim iWorksheets As Integer = oWorkSheets.Count
                    For index = 0 To iWorksheets - 1
                        sWorkSheetName = oWorkSheets.Item(index).Name.Trim
                        lboxWorksheets.Items.Add(sWorkSheetName)
                    Next index
            End Select
            ' Reached only when nothing has thrown, so a failed load keeps the old Tag and the
            ' next forward move tries again.
            ebtnArchivo.Tag = FileName
        Catch ex As Exception
            MessageBox.Show("[ShowWorksheetList]: No es posible obtener la lista de hojas de trabajo. - " & ex.Message)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Function ReadWorkSheet() As Boolean
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            Dim iSelectedIndex As Integer
            ' With no worksheet selected the index is -1, the table lookup throws, and the catch
            ' reports it.
            iSelectedIndex = lboxWorksheets.SelectedIndex
            Dim dtSelectedWorksheet As DataTable
            dtSelectedWorksheet = dsWorksheets.Tables(iSelectedIndex)
            ' Columns are renamed by 1-based position, so column index 0 gets the name for 1; this
            ' changes the cached table, and revisiting the sheet applies the same names again.
            For iColumns = 0 To dtSelectedWorksheet.Columns.Count - 1
                dtSelectedWorksheet.Columns.Item(iColumns).ColumnName = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_EXCEL_SUPPORT_LOGIC.getExcelColumnName(iColumns + 1)
            Next
            GridControl2.DataSource = dtSelectedWorksheet.DefaultView
        Catch ex As Exception
            MessageBox.Show("ReadWorkSheet : " & ex.Message)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Function
    Private Function LoadBookFieldsStructure() As Boolean
        Try
            Dim oBookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            Dim oBook As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim loTemplate_Fields As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)
            ' The book's record supplies the TemplateId whose field list fills the second grid.
            oBookInfo = oBook.GetBook(mBookId)
            loTemplate_Fields = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.GetFields(oBookInfo.TemplateId)
            GridControl1.DataSource = loTemplate_Fields


        Catch ex As Exception
            MessageBox.Show("LoadBookFieldsStructure" & ex.Message)
        End Try
    End Function

    Private Sub BooksHelp()
        Dim dt As New DataTable
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            dt = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetSimpleHelpTable()
            Dim dr As DataRow
            ' Gives back the chosen row, or Nothing when no row is chosen; in that case mBookId,
            ' the text and the Tag keep their earlier values.
            dr = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dt, ebtnBook.Text, "Ayuda de Books", "des_bloq", "Descripcion", "cve_bloq", "Clave", "", "", "", "")
            If Not dr Is Nothing Then
                ' CInt runs first, so a non-numeric key throws before the text or Tag change, and
                ' the error is shown.
                mBookId = CInt(dr("CVE_BLOQ").ToString.Trim)
                ebtnBook.Text = dr("DES_BLOQ").ToString.Trim
                ebtnBook.Tag = dr("CVE_BLOQ").ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show("BooksHelp" & ex.Message)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub

End Class
