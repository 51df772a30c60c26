' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine), see README.
' No report renderer can be had here: a report file is checked and remembered, never rendered.
' Export writes the data that SetDataSource gave, as plain text; without data it raises an error.
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly m_Parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private m_DataSource As Object
        Private m_FileName As String = ""

        Public ReadOnly Property ExportOptions As New ExportOptions
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property Subreports As New List(Of ReportDocument)
        Public ReadOnly Property FileName As String
            Get
                Return m_FileName
            End Get
        End Property

        Public ReadOnly Property Database As New Database

        ''' <summary>
        ''' openMethod is ignored and the file is never opened, so a file that is not a report loads
        ''' without error here; Crystal Reports raises LoadSaveReportException for such a file.
        ''' </summary>
        Public Sub Load(ByVal filename As String, Optional ByVal openMethod As OpenReportMethod = OpenReportMethod.OpenReportByDefault)
            If Not File.Exists(filename) Then
                Throw New LoadSaveReportException("Load report failed: " & filename)
            End If
            m_FileName = filename
        End Sub

        Public Sub SetDataSource(ByVal dataSource As Object)
            m_DataSource = dataSource
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            m_Parameters(name) = value
        End Sub

        ''' <summary>
        ''' Crystal Reports renders the report in the chosen ExportFormatType. This stub ignores the
        ''' format and writes one line per parameter value, then a tab-separated header and row
        ''' lines for each table, even when PDF or Excel was asked for.
        ''' </summary>
        Public Sub Export()
            Dim dest = TryCast(ExportOptions.DestinationOptions, DiskFileDestinationOptions)
            If dest Is Nothing OrElse ExportOptions.ExportDestinationType <> ExportDestinationType.DiskFile Then
                Throw New InvalidOperationException("Export needs DiskFileDestinationOptions.")
            End If
            Dim ds = TryCast(m_DataSource, DataSet)
            Dim dt = TryCast(m_DataSource, DataTable)
            If ds Is Nothing AndAlso dt IsNot Nothing Then
                ds = New DataSet : ds.Tables.Add(dt.Copy())
            End If
            If ds Is Nothing Then
                Throw New InvalidOperationException("The report renderer is not available: " & m_FileName)
            End If
            Using w As New StreamWriter(dest.DiskFileName)
                For Each p In m_Parameters
                    w.WriteLine(p.Key & "=" & Convert.ToString(p.Value))
                Next
                For Each t As DataTable In ds.Tables
                    w.WriteLine(String.Join(vbTab, t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                    For Each r As DataRow In t.Rows
                        w.WriteLine(String.Join(vbTab, r.ItemArray.Select(Function(v) Convert.ToString(v))))
                    Next
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Crystal Reports prints the chosen pages on the printer; this stub always throws,
        ''' whatever the arguments.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Throw New InvalidOperationException("The report renderer is not available: " & m_FileName)
        End Sub

        Public Sub SaveAs(ByVal filename As String)
            If m_FileName = "" Then Throw New InvalidOperationException("No report loaded.")
            File.Copy(m_FileName, filename, True)
        End Sub

        Public Sub Close()
            m_FileName = ""
            m_DataSource = Nothing
        End Sub
    End Class

    ''' <summary>Base of the strongly typed reports made by the designer.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New List(Of IParameterField)
    End Class

    Public Class Section
    End Class

    ''' <summary>The tables of a report: a report read by no renderer has none.</summary>
    Public Class Database
        Implements IDisposable
        Public ReadOnly Property Tables As New Tables
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Tables
        Inherits List(Of Table)
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Table
        Public Property Location As String = ""
        Public Property LogOnInfo As New TableLogOnInfo
        Public Sub ApplyLogOnInfo(ByVal info As TableLogOnInfo)
            LogOnInfo = info
        End Sub
    End Class

    Public Class DataSourceException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class LoadSaveReportException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

End Namespace
