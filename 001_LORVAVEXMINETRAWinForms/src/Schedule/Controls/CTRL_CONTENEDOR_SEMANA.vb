' Builds a Monday-to-Sunday week view. When the control loads, CargaSemana_ finds the Monday of
' the week that holds Fecha, places one CTRL_DIA into each of the seven day panels, and fills each
' day's list from the rows of TablaActividades. Fecha, ScheduleConfigInfo and TablaActividades
' must be set before the control loads, because the load handler reads them at once. The
' ItemActualiza, RefrescadoDeVista and DateChanged events of every CTRL_DIA are passed on
' unchanged through this control's events of the same names.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Data

Namespace Schedule.Controls
Public Class CTRL_CONTENEDOR_SEMANA
    Inherits System.Windows.Forms.UserControl

    Private vFecha As Date
    ''' <summary>
    ''' Rows must have the columns FechaInicio, StatusId, num_doc and Comentario, plus a column at
    ''' position 12.
    ''' </summary>
    Private dtActividades As DataTable

    'Propiedades 
    Private m_ScheduleConfigInfo As CLS_ScheduleConfigInfo

    ''' <summary>
    ''' Handed as-is to every CTRL_DIA that CargaSemana_ creates.
    ''' </summary>
    Public Property ScheduleConfigInfo() As CLS_ScheduleConfigInfo
        Get
            Return m_ScheduleConfigInfo
        End Get
        Set(ByVal Value As CLS_ScheduleConfigInfo)
            m_ScheduleConfigInfo = Value
        End Set
    End Property

    Public Event ItemActualiza(sender As Object, Id As Integer)
    Public Event RefrescadoDeVista(newdate As Date)
    Public Event DateChanged(ByVal sender As Object, ByVal newDate As Date)

    Public Property Fecha() As Date
        Get
            Return vFecha
        End Get
        Set(ByVal value As Date)
            vFecha = value
        End Set
    End Property

    Public Property TablaActividades() As DataTable
        Get
            Return dtActividades
        End Get
        Set(ByVal value As DataTable)
            dtActividades = value
        End Set
    End Property

    ''' <summary>
    ''' Any exception stops the loading and is shown in a message box, with its message used as both
    ''' the text and the caption.
    ''' </summary>
    Public Sub CargaSemana_()
        Try
            Dim vCtrldia As CTRL_DIA = Nothing, drActividad As DataRow, vFechaAct As Date
            Dim vDiaSemana As Integer, vFechaH As Date, vStatus As Integer, vStStatus As String, vHorai As String, vHoraF As String, vTamaño As Integer
            Dim vItmLV As ListViewItem

            'Limite de caracteres para el título de la actividad
            vTamaño = 50

            ' DayOfWeek counts Sunday as 0, so Sunday is handled on its own. A Sunday goes back 6
            ' days to reach Monday. Any other day goes back DayOfWeek-1 days, so a Wednesday (3)
            ' goes back 2 days.
            vDiaSemana = vFecha.DayOfWeek
            If vDiaSemana = 0 Then
                vFechaH = vFecha.AddDays(-6)
            Else
                vFechaH = vFecha.AddDays(0 - (vDiaSemana - 1))
            End If

            ' i runs from 1 (Monday) to 7 (Sunday), and each panel's date is Monday plus i-1 days.
            For i As Integer = 1 To 7
                vCtrldia = New CTRL_DIA
                vCtrldia.ScheduleConfigInfo = Me.ScheduleConfigInfo
                vCtrldia.Fecha = vFechaH.AddDays(i - 1)
                vCtrldia.DiaDeMes = False
                vCtrldia.Dock = DockStyle.Fill
                AddHandler vCtrldia.ItemActualiza, AddressOf ItemActualizado_
                AddHandler vCtrldia.RefrescadoDeVista, AddressOf Refrescando_
                AddHandler vCtrldia.DateChanged, AddressOf DateChanged_

                ' A red header marks Fecha's own day. Sunday's DayOfWeek value of 0 is matched to
                ' i = 7.
                If vDiaSemana = i Then
                    vCtrldia.lblEncabezado.BackColor = System.Drawing.Color.Red
                ElseIf vDiaSemana = 0 And i = 7 Then
                    vCtrldia.lblEncabezado.BackColor = System.Drawing.Color.Red
                End If

                Select Case i
                    Case 1
                        pnlLunes.Controls.Add(vCtrldia)
                    Case 2
                        pnlMartes.Controls.Add(vCtrldia)
                    Case 3
                        pnlMiercoles.Controls.Add(vCtrldia)
                    Case 4
                        pnlJueves.Controls.Add(vCtrldia)
                    Case 5
                        pnlViernes.Controls.Add(vCtrldia)
                    Case 6
                        pnlSabado.Controls.Add(vCtrldia)
                    Case 7
                        pnlDomingo.Controls.Add(vCtrldia)
                End Select
            Next

            ' Each row goes to the first control of the panel for the weekday of FechaInicio; the
            ' week it falls in is not checked. Rows without a FechaInicio are skipped.
            For Each drActividad In dtActividades.Rows

                If IsDBNull(drActividad("FechaInicio")) Then Continue For
                vFechaAct = drActividad("FechaInicio")

                vDiaSemana = vFechaAct.DayOfWeek
                Select Case vDiaSemana
                    Case 1
                        vCtrldia = pnlLunes.Controls.Item(0)
                    Case 2
                        vCtrldia = pnlMartes.Controls.Item(0)
                    Case 3
                        vCtrldia = pnlMiercoles.Controls.Item(0)
                    Case 4
                        vCtrldia = pnlJueves.Controls.Item(0)
                    Case 5
                        vCtrldia = pnlViernes.Controls.Item(0)
                    Case 6
                        vCtrldia = pnlSabado.Controls.Item(0)
                    Case 0
                        vCtrldia = pnlDomingo.Controls.Item(0)

                End Select

                ' A null status counts as 1 (Programado). Values outside 1 to 4 are shown as
                ' (???).
                If drActividad("StatusId") Is DBNull.Value Then
                    vStatus = 1
                Else
                    vStatus = drActividad("StatusId")
                End If

                Select Case vStatus
                    Case 1
                        vStStatus = "(Programado)"
                    Case 2
                        vStStatus = "(En Proceso)"
                    Case 3
                        vStStatus = "(Terminado)"
                    Case 4
                        vStStatus = "(Cancelado)"
                    Case Else
                        vStStatus = "(???)"
                End Select

                vHorai = Format(vFechaAct, "HH:mm")
                ' The end time is always the start plus 30 minutes, so 09:45 becomes 10:15.
                vFechaAct = vFechaAct.AddMinutes(30)
                vHoraF = Format(vFechaAct, "HH:mm")
                vItmLV = New ListViewItem
                ' The Tag joins fields with & between them: num_doc, 0, num_doc again, the full
                ' display text before any cutting, and the status number.
                vItmLV.Tag = drActividad("num_doc").ToString.Trim & "&0&" & drActividad("num_doc").ToString.Trim & "&" & vHorai & " " & vHoraF & " " & drActividad("Comentario").ToString.Trim & " " & vStStatus & "&" & vStatus

                vItmLV.Text = String.Format("{0} {1} {2} {3}", vHorai, vHoraF, drActividad("Comentario").ToString.Trim, vStStatus)

                ' Column 12 is read by its position, not by its name.
                If drActividad(12).ToString.Trim = "1" Then 'Validamos si la actividad es de importancia alta para poner la letra en negritas
                    vItmLV.Font = New Font(vItmLV.Font, FontStyle.Bold)
                Else
                    vItmLV.Font = New Font(vItmLV.Font, FontStyle.Regular)
                End If

                ' Text longer than 50 characters is cut to its first 47 characters plus "...", so
                ' it ends up exactly 50 long.
                If vItmLV.Text.Length > vTamaño Then vItmLV.Text = Mid(vItmLV.Text, 1, vTamaño - 3) & "..."

                vCtrldia.lvActividades.Items.Add(vItmLV)
                ' Sorting after each add keeps the items in text order. The text starts with the
                ' HH:mm start time, so this is start-time order.
                vCtrldia.lvActividades.Sorting = SortOrder.Ascending
                vCtrldia.lvActividades.Sort()
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes on the day control's original sender, so handlers receive the CTRL_DIA and not this
    ''' control.
    ''' </summary>
    Private Sub ItemActualizado_(sender As Object, Id As Integer)
        RaiseEvent ItemActualiza(sender, Id)
    End Sub

    Private Sub Refrescando_(newdate As Date)
        RaiseEvent RefrescadoDeVista(newdate)
    End Sub

    Private Sub DateChanged_(sender As Object, newDate As Date)
        RaiseEvent DateChanged(sender, newDate)
    End Sub

    Private Sub CTRL_CONTENEDOR_SEMANA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargaSemana_()
    End Sub

End Class
End Namespace
