Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace Schedule.Controls
''' <summary>
''' One day of the week and month views of the schedule: a header with the day, the day number
''' (month view) and the list of its activities. A double click on an activity asks to edit it
''' (ItemActualiza with its number); a double click on the header asks to go to the day
''' (DateChangeRequest, DateChanged); F5 asks for the view to be refreshed.
''' </summary>
Public Class CTRL_DIA

    Public Event ItemActualiza(ByVal sender As Object, ByVal Id As Integer)
    Public Event RefrescadoDeVista(ByVal newdate As Date)
    Public Event DateChanged(ByVal sender As Object, ByVal newDate As Date)
    Public Event DateChangeRequest(ByVal sender As Object)

    Private m_Fecha As Date
    Private m_DiaDeMes As Boolean

    Public Property ScheduleConfigInfo As CLS_ScheduleConfigInfo
    Public Property Xcoord As Integer
    Public Property Ycoord As Integer

    Public Property Fecha As Date
        Get
            Return m_Fecha
        End Get
        Set(value As Date)
            m_Fecha = value
            ShowDate()
        End Set
    End Property

    ''' <summary>True in the month view: the day number is shown and the header keeps the weekday.</summary>
    Public Property DiaDeMes As Boolean
        Get
            Return m_DiaDeMes
        End Get
        Set(value As Boolean)
            m_DiaDeMes = value
            ShowDate()
        End Set
    End Property

    Private Sub ShowDate()
        lblNumeroDia.Visible = m_DiaDeMes
        lblNumeroDia.Text = m_Fecha.Day.ToString
        lblEncabezado.Text = If(m_DiaDeMes, m_Fecha.ToString("dddd"), m_Fecha.ToString("dddd dd/MM"))
    End Sub

    Private Sub lvActividades_DoubleClick(sender As Object, e As EventArgs) Handles lvActividades.DoubleClick
        If lvActividades.SelectedItems.Count = 0 Then Return
        ' The item's tag starts with the activity number, then '&' and the rest.
        Dim tag As String = Convert.ToString(lvActividades.SelectedItems(0).Tag)
        RaiseEvent ItemActualiza(Me, CInt(Val(tag.Split("&"c)(0))))
    End Sub

    Private Sub lblEncabezado_DoubleClick(sender As Object, e As EventArgs) Handles lblEncabezado.DoubleClick, lblNumeroDia.DoubleClick
        RaiseEvent DateChangeRequest(Me)
        RaiseEvent DateChanged(Me, m_Fecha)
    End Sub

    Private Sub lvActividades_KeyDown(sender As Object, e As KeyEventArgs) Handles lvActividades.KeyDown
        If e.KeyCode = Keys.F5 Then RaiseEvent RefrescadoDeVista(m_Fecha)
    End Sub

End Class
End Namespace
