' Stand-in for the Excel.Application COM object (Microsoft Excel's automation server), see README.
' There is no COM here: Microsoft.VisualBasic's CreateObject("Excel.Application") on Mono looks
' through the assemblies of the program's folder for a class whose ProgId attribute (or full name)
' is the one asked for, so this assembly only has to lie beside the programs.
' Only the members the suite calls late-bound: SheetsInNewWorkbook, Workbooks.Add,
' Worksheets(i).Select, Cells(row, column).Value, Visible. The cells go into a workbook kept by
' ClosedXML; showing the application (Visible = True) writes the workbook to a file LibroN.xlsx in
' the temporary folder, in place of opening the Excel window.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace ExcelApplication

    <ProgId("Excel.Application")>
    Public Class Application

        Private m_Visible As Boolean

        Public Property SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Friend Property ActiveWorkbook As Workbook

        Public ReadOnly Property Worksheets(ByVal index As Object) As Worksheet
            Get
                Return CurrentWorkbook().Worksheets(index)
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As Range
            Get
                Return CurrentWorkbook().ActiveSheet.Cells(rowIndex, columnIndex)
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
                If value Then
                    For Each wb In Workbooks.Items
                        wb.Show()
                    Next
                End If
            End Set
        End Property

        Private Function CurrentWorkbook() As Workbook
            If ActiveWorkbook Is Nothing Then Throw New COMException("No workbook is open.", &H800A03EC)
            Return ActiveWorkbook
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly m_App As Application
        Friend ReadOnly Items As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            m_App = app
        End Sub

        ''' <summary>A new workbook with Application.SheetsInNewWorkbook sheets; it becomes the active one.</summary>
        Public Function Add() As Workbook
            Dim wb As New Workbook(Math.Max(1, m_App.SheetsInNewWorkbook))
            Items.Add(wb)
            m_App.ActiveWorkbook = wb
            Return wb
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As New XLWorkbook()

        Friend Property ActiveSheet As Worksheet
        Friend Property FullName As String = ""

        Friend Sub New(ByVal sheets As Integer)
            For i = 1 To sheets
                Book.Worksheets.Add("Hoja" & i)
            Next
            ActiveSheet = New Worksheet(Me, Book.Worksheet(1))
        End Sub

        ''' <summary>By position (from 1) or by name.</summary>
        Public ReadOnly Property Worksheets(ByVal index As Object) As Worksheet
            Get
                Dim ws As IXLWorksheet = Nothing
                If TypeOf index Is String Then
                    If Not Book.TryGetWorksheet(CStr(index), ws) Then Throw New COMException("Subscript out of range", &H8002000B)
                Else
                    Dim i = Convert.ToInt32(index)
                    If i < 1 OrElse i > Book.Worksheets.Count Then Throw New COMException("Subscript out of range", &H8002000B)
                    ws = Book.Worksheet(i)
                End If
                Return New Worksheet(Me, ws)
            End Get
        End Property

        ''' <summary>Writes the workbook to a new file in the temporary folder (once; later it is saved again there).</summary>
        Friend Sub Show()
            If FullName = "" Then
                Dim n = 1
                Do
                    FullName = Path.Combine(Path.GetTempPath(), "Libro" & n & ".xlsx")
                    n += 1
                Loop While File.Exists(FullName)
            End If
            Book.SaveAs(FullName)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_Book As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal book As Workbook, ByVal sheet As IXLWorksheet)
            m_Book = book
            Me.Sheet = sheet
        End Sub

        Public Sub [Select]()
            m_Book.ActiveSheet = Me
        End Sub

        Public ReadOnly Property Cells(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As Range
            Get
                Return New Range(Sheet.Cell(rowIndex, columnIndex))
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly m_Cell As IXLCell

        Friend Sub New(ByVal cell As IXLCell)
            m_Cell = cell
        End Sub

        Public WriteOnly Property Value As Object
            Set(ByVal v As Object)
                If v Is Nothing OrElse TypeOf v Is DBNull Then
                    m_Cell.Value = Blank.Value
                Else
                    m_Cell.Value = XLCellValue.FromObject(v)
                End If
            End Set
        End Property
    End Class

End Namespace
