' Drives the report viewer form end to end. A ReportDocument loaded from a file goes through
' ReporteLogon into the form's CrystalReportViewer, the form is shown, and its buttons are clicked
' until it closes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports Xunit

Public Class ReportViewerTests

    ''' <summary>The README's example: a caller fills CR_VISOR with a report and shows it.</summary>
    <Fact>
    Public Sub CR_VISOR_ShowsTheReportItIsGiven_AndClosesByItsButton()
        ' An empty temporary file is the report path; Finally deletes it whatever the outcome.
        Dim file = IO.Path.GetTempFileName()
        Try
            Dim rpt As New ReportDocument()
            rpt.Load(file)
            Dim visor As New EjecutaReportes.CR_VISOR()
            Dim viewer = CType(visor.Controls.Find("crvVisor", True)(0), CrystalReportViewer)
            viewer.ReportSource = visor.ReporteLogon(rpt)
            visor.Show()
            Application.DoEvents()

            ' ReporteLogon hands back the very document it was given, so the viewer shows the
            ' caller's own report.
            Assert.Same(rpt, viewer.ReportSource)
            ' Load hides the viewer's own status bar.
            Assert.False(viewer.Controls.OfType(Of StatusBar)().Single().Visible)
            CType(visor.Controls.Find("btnAnterior", True)(0), Button).PerformClick()
            ' Closing disposes the form, which IsDisposed confirms; the click on btnAnterior just
            ' before must not throw.
            CType(visor.Controls.Find("btnCerrar", True)(0), Button).PerformClick()
            Assert.True(visor.IsDisposed)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
