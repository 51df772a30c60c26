Imports System.Reflection
Imports ClosedXML.Excel
Imports Xunit
Imports BookDocument = LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document
Imports NumberField = LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO
Imports ReportBAL = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
Imports TemplateField = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields

''' <summary>
''' The outside code that the suite reaches through its own classes: Excel by CreateObject
''' ("Excel.Application"), Crystal Reports and the formula parser of the book fields.
''' </summary>
Public Class OutsideTests

    ''' <summary>Runs Action while every message box it opens is read and closed; returns their texts.</summary>
    ''' <summary>ModFunctions' grid export: the visible columns, headers in capitals, into the workbook
    ''' that Excel shows (the stand-in writes it to the temp folder when it is made visible).</summary>
    <Fact>
    Public Sub GridExport_WritesTheVisibleColumnsIntoTheWorkbookExcelShows()
        Dim Table As New DataTable
        Table.Columns.Add("Clave", GetType(String))
        Table.Columns.Add("Interno", GetType(Integer))
        Table.Columns.Add("Saldo", GetType(Double))
        Table.Rows.Add("C01", 1, 10.5)
        Table.Rows.Add("C02", 2, 3)
        Dim Before = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx")
        Using Host As New Form, Grid As New DataGridView With {.AllowUserToAddRows = False}, Progress As New ToolStripProgressBar
            Host.Controls.Add(Grid)
            Grid.DataSource = Table
            Host.Show()
            Grid.Columns("Interno").Visible = False
#Disable Warning BC40000
            LORVAVEX.MINETRA.WinForms.Common.ModFunctions.LoadDataGridViewInExcel(Grid, Progress)
#Enable Warning BC40000
            Assert.Equal(2, Progress.Value)
        End Using
        Dim Written = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Except(Before).Single
        Try
            Using Book As New XLWorkbook(Written)
                Dim Sheet = Book.Worksheet(1)
                Assert.Equal("CLAVE", Sheet.Cell(1, 1).GetString)
                Assert.Equal("SALDO", Sheet.Cell(1, 2).GetString)
                Assert.True(Sheet.Cell(1, 3).IsEmpty)
                Assert.Equal("C02", Sheet.Cell(3, 1).GetString)
                Assert.Equal(10.5, Sheet.Cell(2, 2).GetDouble)
            End Using
        Finally
            IO.File.Delete(Written)
        End Try
    End Sub

    ''' <summary>No report file ships: LoadRPT of a missing .rpt says it could not load it and gives no report.</summary>
    <Fact>
    Public Sub LoadRPT_OfAMissingReport_GivesNoReport()
        Dim Missing = IO.Path.Combine(IO.Path.GetTempPath(), "OutsideTests_no_existe.rpt")
        Dim Report As Object = "not called"
        Dim Shown = MessagesOf(Sub() Report = ReportBAL.LoadRPT(Missing, New Hashtable From {{"Titulo", "Ventas"}}))
        Assert.Null(Report)
        Assert.Contains(Shown, Function(m) m.StartsWith("ModFunciones.LoadRPT: Load report failed"))
    End Sub

    ''' <summary>Header formulas of a book document run in calculation order, each on the values before
    ''' it; a formula the parser can't read puts 0 in its field and marks the field.</summary>
    <Fact>
    Public Sub CalculateFields_EvaluatesTheHeaderFormulasInOrder()
        Using Header As New Panel
            Dim Document As New BookDocument(Header)
            Dim Fields As New Dictionary(Of String, NumberField)
            For Each Definition In {({"A", "", "0"}), ({"C", "A+B", "2"}), ({"B", "A*0.16", "1"}), ({"D", "A+*2", "3"})}
                Dim Field As New TemplateField With {.FieldName = "CAMPO" & Definition(0), .FieldType = "NUMERO", .Letter = Definition(0),
                                                     .Formula = Definition(1), .CalculationOrder = CInt(Definition(2))}
                Fields(Definition(0)) = New NumberField(Field, Document)
                Header.Controls.Add(Fields(Definition(0)))
            Next
            Fields("A").Editor.Text = "100"

            Document.CalculateFields()

            Assert.Equal(16.0, CDbl(Fields("B").EditValue))
            Assert.Equal(116.0, CDbl(Fields("C").EditValue))
            Assert.Equal(0.0, CDbl(Fields("D").EditValue))
            Assert.StartsWith("La fórmula provoca un error", Fields("D").ErrorProvider1.GetError(Fields("D")))
        End Using
    End Sub

End Class
