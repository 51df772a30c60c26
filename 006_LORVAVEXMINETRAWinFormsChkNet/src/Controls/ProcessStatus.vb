' Mutable record with no behavior that groups a project's identity with its current step, process
' type, status, progress and messages, reusing enums nested in MigrateProjectsXtraUserControl.
Namespace Controls
Public Class ProcessStatus
    Public Property Index() As Int32
    Public Property ProjectIndex() As Int32
    Public Property ProjectId() As Int32
    Public Property ProjectName() As String
    ''' <summary>
    ''' No range check is applied, so any decimal value is accepted.
    ''' </summary>
    Public Property Progress() As Decimal
    Public Property StepProcess() As MigrateProjectsXtraUserControl.StepProcess
    Public Property TypeProcess() As MigrateProjectsXtraUserControl.TypeProcess
    Public Property Status() As Classes.Funciones.StatusProcess
    Public Property Message() As String
    Public Property MessageError() As String
End Class
End Namespace
