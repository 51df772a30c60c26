' Stand-in for SpreadsheetGear (SpreadsheetGear.Factory, IWorkbook, ISheets, SpreadsheetGear.Data), see README.
' Only what the suite calls: open a workbook file, list its sheets, read it into a DataSet with one
' DataTable per sheet. The reading is done by ExcelDataReader (.xls and .xlsx), the formatted text
' by ExcelNumberFormat.
Imports System.Globalization
Imports System.IO
Imports ExcelDataReader

Namespace SpreadsheetGear.Data

    ''' <summary>
    ''' The documented members; the documentation gives no values. The suite passes 7 (CLS_BOOKVIRTUAL,
    ''' xEP110021) and reads what comes back as its header row's columns with typed values (a date as a
    ''' date), so no documented member lies in those low bits.
    ''' </summary>
    <Flags>
    Public Enum GetDataFlags
        None = 0
        ''' <summary>Every value as the text the cell shows, through its number format.</summary>
        FormattedText = 8
        ''' <summary>The first row is data; the columns are named Column1, Column2 ...</summary>
        NoColumnHeaders = 16
        ''' <summary>Every column of type Object.</summary>
        NoColumnTypes = 32
    End Enum

End Namespace

Namespace SpreadsheetGear

    Public Interface ISheet
        ReadOnly Property Name As String
        ReadOnly Property Index As Integer
    End Interface

    Public Interface ISheets
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(ByVal index As Integer) As ISheet
    End Interface

    Public Interface IWorkbookSet
    End Interface

    Public Interface IWorkbook
        ReadOnly Property FullName As String
        ReadOnly Property Sheets As ISheets
        Function GetDataSet(ByVal flags As SpreadsheetGear.Data.GetDataFlags) As DataSet
    End Interface

    Public NotInheritable Class Factory
        Private Sub New()
        End Sub

        Public Shared Function GetWorkbookSet() As IWorkbookSet
            Return New WorkbookSet
        End Function

        ''' <summary>Reads the whole file; a missing or unreadable file raises an error.</summary>
        Public Shared Function GetWorkbook(ByVal filename As String) As IWorkbook
            Return New Workbook(filename)
        End Function
    End Class

    Friend NotInheritable Class WorkbookSet
        Implements IWorkbookSet
    End Class

    Friend NotInheritable Class Sheet
        Implements ISheet

        Friend ReadOnly Cells As New List(Of Object())
        Friend ReadOnly Formats As New List(Of String())

        Public ReadOnly Property Name As String Implements ISheet.Name
        Public ReadOnly Property Index As Integer Implements ISheet.Index

        Friend Sub New(ByVal name As String, ByVal index As Integer)
            Me.Name = name
            Me.Index = index
        End Sub
    End Class

    Friend NotInheritable Class Sheets
        Inherits List(Of Sheet)
        Implements ISheets

        Public ReadOnly Property Count1 As Integer Implements ISheets.Count
            Get
                Return Count
            End Get
        End Property

        Public ReadOnly Property Item1(ByVal index As Integer) As ISheet Implements ISheets.Item
            Get
                Return Me(index)
            End Get
        End Property
    End Class

    Friend NotInheritable Class Workbook
        Implements IWorkbook

        Private ReadOnly m_Sheets As New Sheets

        Private Const ShortDate As String = "<short date>"

        Public ReadOnly Property FullName As String Implements IWorkbook.FullName

        Friend Sub New(ByVal filename As String)
            FullName = Path.GetFullPath(filename)
            Using stream = File.Open(filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using reader = ExcelReaderFactory.CreateReader(stream)
                    Do
                        Dim sh As New Sheet(reader.Name, m_Sheets.Count)
                        While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            Dim formats(reader.FieldCount - 1) As String
                            For i = 0 To reader.FieldCount - 1
                                values(i) = reader.GetValue(i)
                                ' Format 14 is the short date of the reader's culture.
                                formats(i) = If(reader.GetNumberFormatIndex(i) = 14, ShortDate, reader.GetNumberFormatString(i))
                            Next
                            sh.Cells.Add(values)
                            sh.Formats.Add(formats)
                        End While
                        m_Sheets.Add(sh)
                    Loop While reader.NextResult()
                End Using
            End Using
        End Sub

        Public ReadOnly Property Sheets As ISheets Implements IWorkbook.Sheets
            Get
                Return m_Sheets
            End Get
        End Property

        ''' <summary>
        ''' One DataTable per sheet, named as the sheet, in the order of the sheets. The used range of
        ''' a sheet runs from its first cell to its last used row and column. Without NoColumnHeaders
        ''' the first row names the columns.
        ''' </summary>
        Public Function GetDataSet(ByVal flags As SpreadsheetGear.Data.GetDataFlags) As DataSet Implements IWorkbook.GetDataSet
            Dim ds As New DataSet
            For Each sh In m_Sheets
                ds.Tables.Add(GetDataTable(sh, flags))
            Next
            Return ds
        End Function

        Private Shared Function GetDataTable(ByVal sh As Sheet, ByVal flags As SpreadsheetGear.Data.GetDataFlags) As DataTable
            Dim asText = (flags And Data.GetDataFlags.FormattedText) <> 0
            Dim headers = (flags And Data.GetDataFlags.NoColumnHeaders) = 0
            ' The used range: the last row and column that hold a value.
            Dim lastRow = -1, lastCol = -1
            For r = 0 To sh.Cells.Count - 1
                For c = 0 To sh.Cells(r).Length - 1
                    If sh.Cells(r)(c) IsNot Nothing Then
                        lastRow = r
                        lastCol = Math.Max(lastCol, c)
                    End If
                Next
            Next

            Dim dt As New DataTable(sh.Name)
            Dim firstData = If(headers, 1, 0)
            For c = 0 To lastCol
                Dim colName = "Column" & (c + 1)
                If headers AndAlso lastRow >= 0 Then
                    Dim h = CellText(sh, 0, c, flags)
                    If h <> "" Then colName = h
                End If
                Dim baseName = colName, n = 1
                While dt.Columns.Contains(colName)
                    n += 1
                    colName = baseName & n
                End While
                dt.Columns.Add(colName, If(asText, GetType(String), ColumnType(sh, c, firstData, lastRow, flags)))
            Next

            For r = firstData To lastRow
                Dim row = dt.NewRow()
                For c = 0 To lastCol
                    Dim v = CellValue(sh, r, c)
                    If v IsNot Nothing Then
                        row(c) = If(asText, CellText(sh, r, c, flags), v)
                    End If
                Next
                dt.Rows.Add(row)
            Next
            Return dt
        End Function

        Private Shared Function CellValue(ByVal sh As Sheet, ByVal r As Integer, ByVal c As Integer) As Object
            Return If(c < sh.Cells(r).Length, sh.Cells(r)(c), Nothing)
        End Function

        ''' <summary>The type of the first value below the headers, or Object when the flags ask so.</summary>
        Private Shared Function ColumnType(ByVal sh As Sheet, ByVal c As Integer, ByVal firstData As Integer, ByVal lastRow As Integer, ByVal flags As SpreadsheetGear.Data.GetDataFlags) As Type
            If (flags And Data.GetDataFlags.NoColumnTypes) <> 0 Then Return GetType(Object)
            For r = firstData To lastRow
                Dim v = CellValue(sh, r, c)
                If v IsNot Nothing Then Return v.GetType()
            Next
            Return GetType(Object)
        End Function

        Private Shared Function CellText(ByVal sh As Sheet, ByVal r As Integer, ByVal c As Integer, ByVal flags As SpreadsheetGear.Data.GetDataFlags) As String
            Dim v = CellValue(sh, r, c)
            If v Is Nothing Then Return ""
            If (flags And Data.GetDataFlags.FormattedText) <> 0 Then
                Dim fmt = sh.Formats(r)(c)
                If fmt = ShortDate AndAlso TypeOf v Is Date Then Return CDate(v).ToString("d", CultureInfo.CurrentCulture)
                If Not String.IsNullOrEmpty(fmt) AndAlso fmt <> ShortDate Then
                    Dim nf As New ExcelNumberFormat.NumberFormat(fmt)
                    If nf.IsValid Then Return nf.Format(v, CultureInfo.CurrentCulture)
                End If
            End If
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function
    End Class

End Namespace
