' A Windows Forms window that hosts the Crystal Reports viewer crvVisor, prints the report it
' shows and exports it to an Excel or Word file the user picks. Loading the form hides the
' viewer's own status bar. Both ReporteLogon overloads take a ReportDocument and give every table
' the server, database and credentials from LORVAVEX.EVRERA.[GLOBAL].CONFIG. Each returns the same
' document on success, or Nothing after a DataSourceException. The export handlers read
' crvVisor.ReportSource back as a ReportDocument, so they only work when the viewer's source is a
' ReportDocument object.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Public Class CR_VISOR
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' Holds the viewer's status bar once HideCrStatusBar_ finds it, and stays Nothing if none is
    ''' found.
    ''' </summary>
    Private staCrStatusBar As System.Windows.Forms.StatusBar
    Private tbCrTools As System.Windows.Forms.ToolBar

#Region "Load"
    ''' <summary>
    ''' Any exception raised while setting up the viewer is shown in a message box prefixed with the
    ''' handler name and is not rethrown.
    ''' </summary>
    Private Sub CR_VISOR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rptTemp As ReportDocument
        Try
            HideCrStatusBar_()
            SetCrToolBar_()

            rptTemp = crvVisor.ReportSource

        Catch excp As Exception
            MessageBox.Show("CR_VISOR_Load : " & excp.Message)
        End Try
    End Sub
#End Region

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        ' Prints whatever report the viewer is currently showing, using the viewer's own print
        ' routine.
        crvVisor.PrintReport()
    End Sub

    ''' <summary>
    ''' Exports the viewed report to an Excel file. If the user cancels the dialog nothing is
    ''' exported, and Finally disposes the dialog on every path.
    ''' </summary>
    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        'FileDialog
        Dim objSaveFileDialog As New SaveFileDialog
        Dim rpt As ReportDocument
        Try

            objSaveFileDialog.AddExtension = True
            objSaveFileDialog.DefaultExt = "xls"
            objSaveFileDialog.Filter = "Archivo Excel (*.xls)|*.xls"

            If objSaveFileDialog.ShowDialog() = DialogResult.OK Then

                Dim strExportFile As String
                strExportFile = objSaveFileDialog.FileName
                ' The implicit conversion fails if ReportSource is not a ReportDocument. The Catch
                ' below then reports that failure.
                rpt = crvVisor.ReportSource

                Dim xlsOptions As New ExcelFormatOptions

                ' With False, column widths follow the report layout instead of one fixed width
                ' for every column.
                xlsOptions.ExcelUseConstantColumnWidth = False

                Dim dko As New DiskFileDestinationOptions
                dko.DiskFileName = strExportFile
                ' These settings stay on the ReportDocument itself, so each export handler sets
                ' destination, format and destination options again before calling Export.
                rpt.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                rpt.ExportOptions.ExportFormatType = ExportFormatType.Excel

                ' See above where we define the FormatOptions instance
                rpt.ExportOptions.FormatOptions = xlsOptions
                rpt.ExportOptions.DestinationOptions = dko
                rpt.Export()

                xlsOptions = Nothing
                dko = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("btnExportar_Click : " & ex.Message)
        Finally
            objSaveFileDialog.Dispose()
        End Try

    End Sub
    'EXPORTAR A WORD
    Private Sub btnExportarWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarWord.Click
        'FileDialog
        Dim objSaveFileDialog As New SaveFileDialog
        Dim rpt As ReportDocument
        Try

            objSaveFileDialog.AddExtension = True
            ' Follows the same flow as the Excel export, but selects the WordForWindows format and
            ' sets no format options.
            objSaveFileDialog.DefaultExt = "doc"
            objSaveFileDialog.Filter = "Archivo Word (*.doc)|*.doc"

            If objSaveFileDialog.ShowDialog() = DialogResult.OK Then

                Dim strExportFile As String
                strExportFile = objSaveFileDialog.FileName
                rpt = crvVisor.ReportSource

                Dim dko As New DiskFileDestinationOptions
                dko.DiskFileName = strExportFile
                rpt.ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                rpt.ExportOptions.ExportFormatType = ExportFormatType.WordForWindows
                rpt.ExportOptions.DestinationOptions = dko
                rpt.Export()
                dko = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("btnExportarWord_Click : " & ex.Message)
        Finally
            objSaveFileDialog.Dispose()
        End Try

    End Sub
    Private Sub btnCerrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        ' Disposing the form closes it and releases its controls, the viewer included.
        Dispose(True)
    End Sub

#Region " Form's Functions "

    ''' <summary>
    ''' Hides the viewer's status bar. A throwaway StatusBar is created only to get its Type, then
    ''' disposed. Only direct children of crvVisor are searched.
    ''' </summary>
    Private Sub HideCrStatusBar_()

        Dim obj As Object
        Dim staStatusBar As New System.Windows.Forms.StatusBar
        Dim en As System.Collections.IEnumerator = crvVisor.Controls.GetEnumerator

        Do While en.MoveNext
            obj = en.Current
            ' "Is" on Type objects needs an exact type match, so a control derived from StatusBar
            ' is not matched. Only the first match is hidden.
            If obj.GetType Is staStatusBar.GetType Then
                staCrStatusBar = obj
                staCrStatusBar.Visible = False
                Exit Do
            End If
        Loop

        staStatusBar.Dispose()
        staStatusBar = Nothing

    End Sub

    Private Sub SetCrToolBar_()
    End Sub

#End Region
#Region "MÉTODOS"

    ''' <summary>
    ''' Builds one ConnectionInfo from the CONFIG values and applies it to every table in the
    ''' report. Only DataSourceException is caught here, and other exceptions reach the caller.
    ''' </summary>
    Function ReporteLogon(ByVal reporte As ReportDocument) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim rptReporte As ReportDocument = Nothing

        Try
            Cursor = Cursors.WaitCursor
            Dim myConnectionInfo As ConnectionInfo = New ConnectionInfo()
            With myConnectionInfo
                .ServerName = LORVAVEX.EVRERA.[GLOBAL].CONFIG.Server
                .DatabaseName = LORVAVEX.EVRERA.[GLOBAL].CONFIG.DbSystem
                .UserID = LORVAVEX.EVRERA.[GLOBAL].CONFIG.Username
                .Password = LORVAVEX.EVRERA.[GLOBAL].CONFIG.Password
            End With

            ' Set the logon info for each table in the report


            Dim CRDatabase As CrystalDecisions.CrystalReports.Engine.Database
            CRDatabase = reporte.Database()
            Dim CRTables As Tables = CRDatabase.Tables

            Dim myCRTable As Table
            For Each myCRTable In CRTables
                ' LogOnInfo is edited and then handed back through ApplyLogOnInfo, because the
                ' table only uses the settings once they are applied.
                Dim myTableLogonInfo As TableLogOnInfo = myCRTable.LogOnInfo
                myTableLogonInfo.ConnectionInfo = myConnectionInfo
                myCRTable.ApplyLogOnInfo(myTableLogonInfo)
            Next

            Cursor = Cursors.Default
            rptReporte = reporte
        Catch ex As CrystalDecisions.CrystalReports.Engine.DataSourceException

            MessageBox.Show("ReporteLogon :" & ex.Message)
            GoTo Out
        End Try
Out:
        Return rptReporte
    End Function

    ''' <summary>
    ''' Works like the single-argument overload, and also points a report that has exactly one table
    ''' at SourceTableName. This overload sets Cursor.Current, while the other sets the form's
    ''' Cursor property.
    ''' </summary>
    Function ReporteLogon(ByVal reporte As ReportDocument, _
          ByVal SourceTableName As String, _
          ByVal isSP As Boolean) As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim rptReporte As ReportDocument = Nothing

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Create an instance of ConnectionInfo, TableLogOnInfo, and 
            ' Tables collection.
            Dim myConnectionInfo As ConnectionInfo = New ConnectionInfo()
            With myConnectionInfo
                .ServerName = LORVAVEX.EVRERA.[GLOBAL].CONFIG.Server
                .DatabaseName = LORVAVEX.EVRERA.[GLOBAL].CONFIG.DbSystem
                .UserID = LORVAVEX.EVRERA.[GLOBAL].CONFIG.Username
                .Password = LORVAVEX.EVRERA.[GLOBAL].CONFIG.Password
            End With
            Dim CRDatabase As CrystalDecisions.CrystalReports.Engine.Database
            CRDatabase = reporte.Database()
            Dim CRTables As Tables
            CRTables = CRDatabase.Tables
            ' Every table gets the logon. Only a single-table report is redirected to
            ' SourceTableName.
                ' Loop through the TableLogOnInfos to set the connection 
                ' information.
                ' You need to apply the information to the table.
                Dim myCRTable As Table
                For Each myCRTable In CRTables
                    Dim myTableLogonInfo As TableLogOnInfo = myCRTable.LogOnInfo
                    myTableLogonInfo.ConnectionInfo = myConnectionInfo
                    myCRTable.ApplyLogOnInfo(myTableLogonInfo)
                    ' With more than one table, every location is left as the report defines it.
                    ' Because Count is checked inside the loop, a single table gets its logon
                    ' applied before it is moved.
                    If CRTables.Count = 1 Then
                    Try
                        ' For example, with DbSystem "Ventas" and SourceTableName " Temp01 ", the
                        ' location becomes "Ventas.dbo.Temp01". A failure here shows an error but
                        ' does not stop the method, and the report is still returned.
                        myCRTable.Location = LORVAVEX.EVRERA.[GLOBAL].CONFIG.DbSystem & ".dbo." & SourceTableName.Trim

                    Catch ex As Exception
                        MessageBox.Show("No pude cambiar la tabla: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    End If
                Next

            Cursor.Current = Cursors.Default
            rptReporte = reporte
        Catch ex As CrystalDecisions.CrystalReports.Engine.DataSourceException

            MessageBox.Show("ReporteLogon :" & ex.Message)
            GoTo Out
        End Try
Out:
        Return rptReporte
    End Function

#End Region

    Private Sub btnAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnterior.Click

    End Sub
End Class
