' Builds a month calendar for the month of Fecha: it creates one CTRL_DIA per day, wraps each in a
' bordered panel under its weekday column, then fills each day's list with rows from
' TablaActividades. Fecha, TablaActividades and ScheduleConfigInfo must be set before Load,
' because Load calls CargaMes_, which reads all three. The events raised by each day control are
' relayed through this control's own events, so the owner subscribes once instead of once per day.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace Schedule.Controls
Public Class CTRL_CONTENEDOR_MES

    ''' <summary>
    ''' Relayed from any day control through ItemActualizado_, with the original sender and Id
    ''' passed through unchanged.
    ''' </summary>
    Public Event ItemActualiza(sender As Object, ByVal Id As Integer)
    Public Event RefrescadoDeVista(ByVal newdate As Date)
    Public Event DateChangeRequest(ByVal sender As Object)

    Private vFecha As Date
    Private dtActividades As DataTable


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

    Dim m_ScheduleConfigInfo As CLS_ScheduleConfigInfo
    Public Property ScheduleConfigInfo As CLS_ScheduleConfigInfo
        Get
            Return m_ScheduleConfigInfo
        End Get
        Set(value As CLS_ScheduleConfigInfo)
            m_ScheduleConfigInfo = value
        End Set
    End Property

    Public Sub CargaMes_()

        Try
            Dim Ind As Integer
            Dim sHora As String
            Dim DesSts As String
            Dim DesMot As String = ""
            Dim iMaxTextLength As Integer = 15
            Dim dFechaAnterior As New Date
            Dim pnlDia As Panel
            Dim ctrlDia As CTRL_DIA
            Dim Renglones As Integer
            Dim IndPorSemana As Integer
            Dim DiasDelMes As Integer
            Dim FechaEvento As New Date
            Dim FechaEventoString As String
            Dim FechaFinEvento As Date
            Dim FechaFinEventoString As String
            Dim FechaInicio As New Date
            Dim FechaInicioString As String

            ' Splits the Monday column's height into six week rows. The Double quotient is rounded
            ' when it is stored as an Integer, so a height of 605 gives rows 101 pixels tall.
            Renglones = pnlLunes.Height / 6
            IndPorSemana = 0
            ' Last day of the displayed month. For any date in February 2024 this is the 29th, so
            ' the loop below creates 29 day controls.
            FechaFinEvento = New Date(vFecha.Year, vFecha.Month, DateTime.DaysInMonth(vFecha.Year, vFecha.Month))
            FechaFinEventoString = FechaFinEvento
            FechaInicio = New Date(vFecha.Year, vFecha.Month, 1)
            FechaInicioString = FechaInicio
            ' The upper bound is the day count, so the array has one spare slot. Day n is stored
            ' at index n-1, and the activity loop relies on that mapping.
            Dim pnl(FechaFinEvento.Day) As Panel

            For Ind = 1 To FechaFinEvento.Day
                'Recupera la fecha del primer día del mes y se va incrementando

                pnlDia = New Panel
                ctrlDia = New CTRL_DIA
                ctrlDia.ScheduleConfigInfo = ScheduleConfigInfo
                ctrlDia.Fecha = FechaInicio
                ctrlDia.DiaDeMes = True
                ctrlDia.Dock = DockStyle.Fill

                ' DayOfWeek numbers Sunday as 0 and Saturday as 6, which is why Sunday is the last
                ' case in both Select blocks.
                DiasDelMes = FechaInicio.DayOfWeek
                Select Case DiasDelMes
                    Case 1 : ctrlDia.Xcoord = pnlLunes.Left
                    Case 2 : ctrlDia.Xcoord = pnlMartes.Left
                    Case 3 : ctrlDia.Xcoord = pnlMiercoles.Left
                    Case 4 : ctrlDia.Xcoord = pnlJueves.Left
                    Case 5 : ctrlDia.Xcoord = pnlViernes.Left
                    Case 6 : ctrlDia.Xcoord = pnlSabado.Left
                    Case 0 : ctrlDia.Xcoord = pnlDomingo.Left
                End Select

                ctrlDia.Ycoord = pnlLunes.Top + (IndPorSemana * Renglones)

                'se maneja el evento del producido por la actualizacion de alguna actividad
                'el cual viene originado por el control de dia
                AddHandler ctrlDia.ItemActualiza, AddressOf Me.ItemActualizado_
                AddHandler ctrlDia.RefrescadoDeVista, AddressOf Me.Refrescando_
                AddHandler ctrlDia.DateChangeRequest, AddressOf Me.ChangeDateRequest_

                ' Only the day number is compared, so the day matching Fecha's day of month gets a
                ' red number.
                If ctrlDia.Fecha.Day = vFecha.Day Then
                    ctrlDia.lblNumeroDia.ForeColor = Color.Red
                End If

                pnlDia.Left = 0
                ' Each day panel sits at its week row inside the weekday column. Because Left is
                ' 0, the column panel alone supplies the horizontal position.
                pnlDia.Top = pnlLunes.Top + (IndPorSemana * Renglones)
                pnlDia.Height = Renglones
                pnlDia.Width = pnlLunes.Width
                pnlDia.BorderStyle = BorderStyle.FixedSingle
                pnlDia.Controls.Add(ctrlDia)

                Select Case DiasDelMes

                    Case 1 : pnlLunes.Controls.Add(pnlDia)
                    Case 2 : pnlMartes.Controls.Add(pnlDia)
                    Case 3 : pnlMiercoles.Controls.Add(pnlDia)
                    Case 4 : pnlJueves.Controls.Add(pnlDia)
                    Case 5 : pnlViernes.Controls.Add(pnlDia)
                    Case 6 : pnlSabado.Controls.Add(pnlDia)
                    Case 0 : pnlDomingo.Controls.Add(pnlDia)
                        ' Weeks run Monday to Sunday, so the row index advances only after a
                        ' Sunday is placed. If the 1st is a Sunday, it is alone in row 0 and
                        ' Monday the 2nd starts row 1.
                        IndPorSemana = IndPorSemana + 1
                End Select

                pnl(Ind - 1) = pnlDia
                FechaInicio = FechaInicio.AddDays(1)
            Next

            ' Rows with a null FechaInicio are skipped. For the others, the target day comes only
            ' from the day of month, so FechaInicio on the 15th goes to pnl(14).
            For Each dr As DataRow In dtActividades.Rows
                If IsDBNull(dr("FechaInicio")) Then Continue For
                FechaEvento = dr("FechaInicio")
                DiasDelMes = FechaEvento.Day - 1

                ' The CTRL_DIA is the first and only control that the day loop added to each day
                ' panel.
                ctrlDia = DirectCast(pnl(DiasDelMes).Controls(0), CTRL_DIA)

                Dim iStatus As Integer
                ' A null StatusId counts as 1, so the item shows "(Programado)".
                If dr("StatusId") Is DBNull.Value Then iStatus = 1 Else iStatus = CInt(dr("StatusId"))

                Select Case iStatus
                    Case 1 : DesSts = "(Programado)"
                    Case 2 : DesSts = "(En Proceso)"
                    Case 3 : DesSts = "(Terminado)"
                    Case 4 : DesSts = "(Cancelado)"
                    Case Else : DesSts = "(???)"
                End Select


                sHora = Format(FechaEvento, "HH:mm")

                Dim lvItem As New ListViewItem

                ' Packs the fields into the Tag separated by '&': num_doc, a literal 0, num_doc
                ' again, the untruncated display text, then the raw StatusId. The Tag keeps the
                ' full text even when the visible text is shortened below.
                lvItem.Tag = String.Format("{0}&0&{0}&{1} {2} {3} {4}&{5}",
                                           dr("num_doc").ToString.Trim,
                                           sHora,
                                           DesMot,
                                           dr("Comentario").ToString.Trim,
                                           DesSts,
                                           dr("StatusId")
                                           )

                lvItem.Text = String.Format("{0} {1} {2} {3}",
                                          sHora,
                                          DesMot,
                                          dr("Comentario").ToString.Trim,
                                          DesSts
                                          )

                ' Longer text is cut to 12 characters plus "...", so it is exactly 15 characters.
                ' For example, "09:30  Revisar contrato (Programado)" becomes "09:30  Revis...".
                If lvItem.Text.Length > iMaxTextLength Then
                    lvItem.Text = Mid(lvItem.Text, 1, iMaxTextLength - 3) + "..."
                End If

                If Not IsDBNull(dr("AltaPrioridad")) AndAlso dr("AltaPrioridad") = True Then
                    lvItem.Font = New Font(lvItem.Font, FontStyle.Bold)
                Else
                    lvItem.Font = New Font(lvItem.Font, FontStyle.Regular)
                End If

                ctrlDia.lvActividades.Items.Add(lvItem)
                ' Every item's text begins with the HH:mm time, so sorting the text in ascending
                ' order lists each day's activities by time.
                ctrlDia.lvActividades.Sorting = SortOrder.Ascending
                ctrlDia.lvActividades.Sort()
            Next

        Catch ex As Exception
            ' The first failure ends the whole load, so any days and activities after it are not
            ' shown. The message is used as both the text and the caption.
            MessageBox.Show(ex.Message, ex.Message)
        End Try

    End Sub

    ''' <param name="sender">
    '''  El objeto que dispara el llamado al evento, normalmente contiene el Id. del elemento modificado e importante para su recuperación
    ''' </param>
    Private Sub ItemActualizado_(sender As Object, ByVal Id As Integer)
        'Se utiliza para lanzar el evento ItemActualiza y que este pueda ser consumido por la persona
        'que en primera instancia mande a llamar al Carga Mes.
        RaiseEvent ItemActualiza(sender, Id)
    End Sub

    ''' <summary>
    ''' Relays a day control's refresh request with the new date, so the owner can reload the view.
    ''' </summary>
    Private Sub Refrescando_(newdate As Date)
        'Se utiliza para lanzar el evento RefrescadoDeVista y que este pueda ser consumido por la persona
        'que en primera instancia mande a llamar al Carga Mes.
        RaiseEvent RefrescadoDeVista(newdate)
    End Sub

    ''' <summary>
    ''' Relays a day control's date-change request, passing the day control through as the sender.
    ''' </summary>
    Private Sub ChangeDateRequest_(sender As Object)
        RaiseEvent DateChangeRequest(sender)
    End Sub

    ''' <summary>
    ''' Builds the month when the control loads, so the configuration and the table must already be
    ''' assigned.
    ''' </summary>
    Private Sub CTRL_CONTENEDOR_MES_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargaMes_()
    End Sub
End Class
End Namespace
