' Exports a Crystal Reports ReportDocument to an Excel, Word or PDF file on disk. Each format has
' a plain export routine and a wrapper that first asks for a target path and then opens the
' result. Each wrapper shows a save dialog, passes the chosen name to its matching export routine
' and then calls Process.Start on the file. Every export overwrites the document's own
' ExportOptions before calling Export, so those settings stay on the document afterwards. Errors
' are shown in a message box and are not raised to the caller.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports System.Windows.Forms

Namespace Common.Classes
Public Class CLS_CrystalReports

    ''' <summary>
    ''' Returns the chosen path when a name was picked. It returns Nothing on cancel, and also when
    ''' the dialog or Process.Start throws. A cancelled fresh dialog leaves FileName empty, so no
    ''' export runs.
    ''' </summary>
    Public Shared Function ExportReportToExcelAndOpenIt(ByVal ReportDocument As ReportDocument) As String
        Dim result As String = Nothing

        Try
            Dim sfdFileToSave As New SaveFileDialog
            Dim tmpFilename As String = ""
            With sfdFileToSave
                ' DefaultExt supplies .xls when the user types a name without an extension.
                .DefaultExt = "xls"
                .Filter = "Documentos de Excel(*.xls)|*.xls"
                .RestoreDirectory = True
                .Title = "Indique el nombre del archivo a guardar."
                .ShowDialog()
                tmpFilename = .FileName
            End With

            If Not String.IsNullOrEmpty(tmpFilename) Then
                ' ExportReportToExcel catches and reports its own errors, so the catch below sees
                ' failures only from the dialog and from Process.Start.
                Common.Classes.CLS_CrystalReports.ExportReportToExcel(ReportDocument, tmpFilename)
                ' Process.Start on a document path opens it with the program the system associates
                ' with its extension.
                Process.Start(tmpFilename)
                result = tmpFilename
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToExcel: {0}", ex.Message))
        End Try

        Return result
    End Function

    ''' <summary>
    ''' An empty or Nothing Filename is silently ignored. Export reads the options set just before
    ''' it: a disk-file destination, the Excel format and the format and destination option objects.
    ''' </summary>
    Public Shared Sub ExportReportToExcel(ByVal ReportDocument As ReportDocument, ByVal Filename As String)
        Try
            If Not String.IsNullOrEmpty(Filename) Then
                Dim crExcelFormatOption As New ExcelFormatOptions
                ' False stops the export from forcing every column to one constant width.
                crExcelFormatOption.ExcelUseConstantColumnWidth = False
                Dim crDiscFileDestinationOptions As New DiskFileDestinationOptions
                crDiscFileDestinationOptions.DiskFileName = Filename
                With ReportDocument
                    .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportOptions.ExportFormatType = ExportFormatType.Excel
                    .ExportOptions.FormatOptions = crExcelFormatOption
                    .ExportOptions.DestinationOptions = crDiscFileDestinationOptions
                    .Export()
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToExcel: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the Excel wrapper. It returns the chosen .doc path, or Nothing
    ''' when no name was picked or the dialog or Process.Start threw.
    ''' </summary>
    Public Shared Function ExportReportToWordAndOpenIt(ByVal ReportDocument As ReportDocument) As String
        Dim result As String = Nothing

        Try
            Dim sfdFileToSave As New SaveFileDialog
            Dim tmpFilename As String = ""
            With sfdFileToSave
                .Filter = "Documentos de Word(*.doc)|*.doc"
                .RestoreDirectory = True
                .Title = "Indique el nombre del archivo a guardar."
                .ShowDialog()
                tmpFilename = .FileName
            End With

            If Not String.IsNullOrEmpty(tmpFilename) Then
                Common.Classes.CLS_CrystalReports.ExportReportToWord(ReportDocument, tmpFilename)
                Process.Start(tmpFilename)
                result = tmpFilename
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToWord: {0}", ex.Message))
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Uses the same steps as the Excel export but with a new, unconfigured PdfRtfWordFormatOptions
    ''' instance. A blank Filename exports nothing.
    ''' </summary>
    Public Shared Sub ExportReportToWord(ByVal ReportDocument As ReportDocument, ByVal Filename As String)
        Try
            If Not String.IsNullOrEmpty(Filename) Then
                Dim crDiscFileDestinationOptions As New DiskFileDestinationOptions With {.DiskFileName = Filename}
                With ReportDocument
                    .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportOptions.FormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                    .ExportOptions.ExportFormatType = ExportFormatType.WordForWindows
                    .ExportOptions.DestinationOptions = crDiscFileDestinationOptions
                    .Export()
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToWord: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Returns the chosen PDF path, or Nothing when no name was picked or the dialog or
    ''' Process.Start threw.
    ''' </summary>
    Public Shared Function ExportReportToPdfAndOpenIt(ByVal ReportDocument As ReportDocument) As String
        Dim result As String = Nothing

        Try
            Dim sfdFileToSave As New SaveFileDialog
            Dim tmpFilename As String = ""
            With sfdFileToSave
                .Filter = "Portable Document File(*.pdf)|*.pdf"
                .RestoreDirectory = True
                .Title = "Indique el nombre del archivo a guardar."
                .ShowDialog()
                tmpFilename = .FileName
            End With

            If Not String.IsNullOrEmpty(tmpFilename) Then
                Common.Classes.CLS_CrystalReports.ExportReportToPdf(ReportDocument, tmpFilename)
                Process.Start(tmpFilename)
                result = tmpFilename
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToPdf: {0}", ex.Message))
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Shares the Word routine's steps and default format options and differs only in
    ''' ExportFormatType.PortableDocFormat.
    ''' </summary>
    Public Shared Sub ExportReportToPdf(ByVal ReportDocument As ReportDocument, ByVal FileName As String)
        Try
            If Not String.IsNullOrEmpty(FileName) Then
                Dim crDiscFileDestinationOptions As New DiskFileDestinationOptions With {.DiskFileName = FileName}
                With ReportDocument
                    .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportOptions.FormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                    .ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
                    .ExportOptions.DestinationOptions = crDiscFileDestinationOptions
                    .Export()
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ExportReportToPdf: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
