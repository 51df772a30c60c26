' Saves and restores a DevExpress SchedulerControl layout as a string through the
' CLS_ControlsLayouts helpers, adding each calendar view's Enabled flag as a custom property. Any
' error is raised again as a new Exception whose message starts with the method name. Only the
' original message is carried over.
Imports DevExpress.XtraScheduler

Namespace Common.Classes
Public Class CLS_ScheduleLayout

    Public Shared Function GetCustomLayout(ByVal Editor As SchedulerControl) As String
        Try
            Dim clsLayout As New CLS_ControlsLayouts.LayoutCutomProperties
            ' Each view's Enabled flag is registered under its property path before
            ' GetCustomLayout builds the layout string from the editor.
            clsLayout.AddCustomProperty("Views.GanttView.Enabled", Editor.Views.GanttView.Enabled)
            clsLayout.AddCustomProperty("Views.MonthView.Enabled", Editor.Views.MonthView.Enabled)
            clsLayout.AddCustomProperty("Views.AgendaView.Enabled", Editor.Views.AgendaView.Enabled)
            clsLayout.AddCustomProperty("Views.DayView.Enabled", Editor.Views.DayView.Enabled)
            clsLayout.AddCustomProperty("Views.FullWeekView.Enabled", Editor.Views.FullWeekView.Enabled)
            clsLayout.AddCustomProperty("Views.WeekView.Enabled", Editor.Views.WeekView.Enabled)
            clsLayout.AddCustomProperty("Views.WorkWeekView.Enabled", Editor.Views.WorkWeekView.Enabled)
            clsLayout.AddCustomProperty("Views.TimelineView.Enabled", Editor.Views.TimelineView.Enabled)
            Dim customLayout As String = clsLayout.GetCustomLayout(Editor)
            Return customLayout
        Catch ex As Exception
            Throw New Exception(String.Format("GetCustomLayout: {0}", ex.Message))
        End Try
    End Function

    Public Shared Sub RestoreCustomlayout(ByVal Editor As SchedulerControl, ByVal LayoutXml As String)
        Try
            ' The standard layout is restored first. The custom properties are then read from the
            ' same LayoutXml and applied to the editor.
            CLS_ControlsLayouts.RestoreLayout(Editor, LayoutXml)
            Dim clsLayout As New CLS_ControlsLayouts.LayoutCutomProperties
            clsLayout.SetObjectCustomProperties(Editor, LayoutXml)
        Catch ex As Exception
            Throw New Exception(String.Format("RestoreCustomlayout: {0}", ex.Message))
        End Try
    End Sub
End Class
End Namespace
