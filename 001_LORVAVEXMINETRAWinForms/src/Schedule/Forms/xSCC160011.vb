Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace Schedule.Forms
''' <summary>
''' Personal settings of the schedule (hours, interval, colours, view). They are edited on the
''' caller's object, which applies them to its scheduler when the dialog returns OK.
''' </summary>
Public Class xSCC160011

    Public Property ScheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo
    Public Property EntityConfiguration As LORVAVEX.EVRERA.BusinessLayer.CLS_EntityObject.EntityXml
    Public Property Scheduler As DevExpress.XtraScheduler.SchedulerControl

    Private Sub xSCC160011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InfoPropertyGrid.SelectedObject = ScheduleUserConfigInfo
    End Sub

End Class
End Namespace
