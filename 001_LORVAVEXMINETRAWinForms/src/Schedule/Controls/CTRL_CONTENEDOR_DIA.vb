' Draws one day of a schedule as a grid of time rows with activity blocks laid over it, and lets
' the user drag blocks to new times or double-click to open them. On Load, CreaHorario_ builds one
' hour label per DivisionHorario-minute step from HraInicioDia to HraFinDia, then
' CargaActividades_ turns each row of TablaActividades into a CTRL_ACTIVIDAD, spreading
' overlapping ones into side-by-side columns. A drag runs MouseDownActividad_,
' MovimientoActividad_ and MouseUpActividad_ in that order, and they share the grab row's time
' through HraRedondeadaInicial. The drop writes the new hour and minute back into the table and
' reorders it by start time. Double-clicks go through CLS_Schedule.OpenActivity, and each block's
' status and date changes update the table before being raised again to the host.
Namespace Schedule.Controls
''' <summary>
''' Layout, drag state and colours are all held in fields set through the properties below; the
''' layout properties must be set before Load fires, since Load reads them to build the grid and the
''' blocks.
''' </summary>
Public Class CTRL_CONTENEDOR_DIA
#Region "Estructuras"
    ''' <summary>
    ''' Working copy of one table row while its column and pixel position are worked out. Columna is
    ''' 0 until the activity is placed and columns count from 1; Ancho holds the block height and
    ''' Largo its width, both kept as text and converted back when assigned to the control.
    ''' </summary>
    Private Structure Actividad
        Public X As Integer
        Public Y As Integer
        Public HraInicio As String
        Public HraFin As String
        ''' <summary>
        ''' Start and end of the slot the activity falls in, as zero-padded HH:mm text so they can
        ''' be compared as strings.
        ''' </summary>
        Public HraInicioRedondeado As String
        Public HraFinRedondeado As String
        Public Ancho As String
        Public Largo As String
        Public Documento As String
        Public Columna As Integer
        Public Descripcion As String
        Public Fecha As Date
        Public Status As Integer
        Public Usuario As String
        Public Bloque As Integer
        Public IdDET As Integer
        Public Id As Integer
        Public HighPriority As String
    End Structure
#End Region

#Region "Declaraciones"
#Region "Propiedades"
    Private vFecha As Date
    Private vAncho As Integer
    Private vLargo As Integer
    ''' <summary>
    ''' Minutes per grid row. Must be positive: the rounding loops step by it and would never end at
    ''' zero.
    ''' </summary>
    Private vDivisionHorario As Integer
    Private vHraInicioDia As String
    Private vHraFinDia As String
    Private vNumRenglones As Integer
    Private dtActividades As DataTable
    ''' <summary>
    ''' Three colours per status (1 scheduled, 2 in process, 3 finished, 4 cancelled); they are read
    ''' only when CargaActividades_ builds the blocks, so a change shows on the next load.
    ''' </summary>
    Private vColorFondo As Color
    Private vColorTexto As Color
    Private vColorDuracion As Color
    Private vColorFondoEnProceso As Color
    Private vColorTextoEnProceso As Color
    Private vColorDuracionEnProceso As Color
    Private vColorFondoTerminado As Color
    Private vColorTextoTerminado As Color
    Private vColorDuracionTerminado As Color
    Private vColorFondoCancelado As Color
    Private vColorTextoCancelado As Color
    Private vColorDuracionCancelado As Color
#End Region

    ''' <summary>
    ''' Height in pixels of one grid row; every minute-to-pixel conversion multiplies by it and row
    ''' indexes divide by it, so it must be positive.
    ''' </summary>
    Private AnchoRenglon As Integer
    Private CorIni As Point
    ''' <summary>
    ''' Hour labels indexed by row, built by CreaHorario_; the drag handlers read a row's text to
    ''' learn its time.
    ''' </summary>
    Private Horas As Label()
    ''' <summary>
    ''' Time of the row where the current drag began, set by MouseDownActividad_ and read by
    ''' MouseUpActividad_, so a drop relies on a prior mouse-down. CargaActividades_ also uses it as
    ''' scratch for each block's slot start.
    ''' </summary>
    Private HraRedondeadaInicial As Date
    ''' <summary>
    ''' Count of activities whose slot falls outside HraInicioDia to HraFinDia, shown in
    ''' lblIndicador.
    ''' </summary>
    Private ActividadesFueradeHorario As Integer
    ''' <summary>
    ''' Set after a double-click opens an activity; the next MouseUpActividad_ call clears it and
    ''' returns without moving anything.
    ''' </summary>
    Private EventoNoNecesario As Boolean

#End Region

#Region "Condiguraciones"
    ''' <summary>
    ''' Passed unchanged to CLS_Schedule.OpenActivity on each double-click.
    ''' </summary>
    Property ScheduleConfigInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Setting the date also shows it in lblFecha in the current culture's long date format;
    ''' activities opened from an hour label are created on this date.
    ''' </summary>
    Property Fecha() As Date
        Get
            Return vFecha
        End Get
        Set(ByVal value As Date)
            vFecha = value
            Me.lblFecha.Text = vFecha.ToLongDateString
        End Set
    End Property

    Property ColorFondo() As Color
        Get
            Return vColorFondo
        End Get
        Set(ByVal value As Color)
            vColorFondo = value
        End Set
    End Property

    Property ColorTexto() As Color
        Get
            Return vColorTexto
        End Get
        Set(ByVal value As Color)
            vColorTexto = value
        End Set
    End Property

    Property ColorDuracion() As Color
        Get
            Return vColorDuracion
        End Get
        Set(ByVal value As Color)
            vColorDuracion = value
        End Set
    End Property

    Property ColorFondoEnProceso() As Color
        Get
            Return vColorFondoEnProceso
        End Get
        Set(ByVal value As Color)
            vColorFondoEnProceso = value
        End Set
    End Property
    Property ColorTextoEnProceso() As Color
        Get
            Return vColorTextoEnProceso
        End Get
        Set(ByVal value As Color)
            vColorTextoEnProceso = value
        End Set
    End Property
    Property ColorDuracionEnProceso() As Color
        Get
            Return vColorDuracionEnProceso
        End Get
        Set(ByVal value As Color)
            vColorDuracionEnProceso = value
        End Set
    End Property

    Property ColorFondoTerminado() As Color
        Get
            Return vColorFondoTerminado
        End Get
        Set(ByVal value As Color)
            vColorFondoTerminado = value
        End Set
    End Property
    Property ColorTextoTerminado() As Color
        Get
            Return vColorTextoTerminado
        End Get
        Set(ByVal value As Color)
            vColorTextoTerminado = value
        End Set
    End Property
    Property ColorDuracionTerminado() As Color
        Get
            Return vColorDuracionTerminado
        End Get
        Set(ByVal value As Color)
            vColorDuracionTerminado = value
        End Set
    End Property

    Property ColorFondoCancelado() As Color
        Get
            Return vColorFondoCancelado
        End Get
        Set(ByVal value As Color)
            vColorFondoCancelado = value
        End Set
    End Property
    Property ColorTextoCancelado() As Color
        Get
            Return vColorTextoCancelado
        End Get
        Set(ByVal value As Color)
            vColorTextoCancelado = value
        End Set
    End Property
    Property ColorDuracionCancelado() As Color
        Get
            Return vColorDuracionCancelado
        End Get
        Set(ByVal value As Color)
            vColorDuracionCancelado = value
        End Set
    End Property

    ''' <summary>
    ''' Ancho is the vertical size: setting it resizes the control's Height. CreaHorario_ later
    ''' overwrites the stored value with the hour panel's height without resizing.
    ''' </summary>
    Property Ancho() As Integer
        Get
            Return vAncho
        End Get
        Set(ByVal value As Integer)
            vAncho = value
            Me.Height = vAncho
        End Set
    End Property

    ''' <summary>
    ''' Largo is the horizontal size and resizes the control's Width.
    ''' </summary>
    Property Largo() As Integer
        Get
            Return vLargo
        End Get
        Set(ByVal value As Integer)
            vLargo = value
            Me.Width = vLargo
        End Set
    End Property

    Property DivisionHorario() As Integer
        Get
            Return vDivisionHorario
        End Get
        Set(ByVal value As Integer)
            vDivisionHorario = value
        End Set
    End Property

    ''' <summary>
    ''' Read as text and converted to a time; CargaActividades_ also compares it as a string with
    ''' zero-padded HH:mm values, so it needs that same form for the out-of-hours count to be right.
    ''' </summary>
    Property HraInicioDia() As String
        Get
            Return vHraInicioDia
        End Get
        Set(ByVal value As String)
            vHraInicioDia = value
        End Set
    End Property

    ''' <summary>
    ''' End of the visible day, with the same format rule as HraInicioDia; the row count is the span
    ''' up to it divided by DivisionHorario, rounded up.
    ''' </summary>
    Property HraFinDia() As String
        Get
            Return vHraFinDia
        End Get
        Set(ByVal value As String)
            vHraFinDia = value
        End Set
    End Property

    Property NumRenglones() As Integer
        Get
            Return vNumRenglones
        End Get
        Set(ByVal value As Integer)
            vNumRenglones = value
        End Set
    End Property

    ''' <summary>
    ''' Rows are read by column name (FechaInicio, HoraInicio, MinutosInicio, Comentario, StatusId,
    ''' UsuarioAsignado, num_doc, AltaPrioridad) and, in the status and date handlers, by position
    ''' 0, 7 and 11. After a drop the held table is replaced by a reordered copy, so this getter
    ''' then returns a different object from the one set.
    ''' </summary>
    Property TablaActividades() As DataTable
        Get
            Return dtActividades
        End Get
        Set(ByVal value As DataTable)
            dtActividades = value
        End Set
    End Property

    Property AnchodeRenglon() As Integer
        Get
            Return AnchoRenglon
        End Get
        Set(ByVal value As Integer)
            AnchoRenglon = value
        End Set
    End Property
#End Region

#Region "Metodos Publicos"
    ''' <summary>
    ''' Rebuilds all activity blocks from the table: converts rows, assigns columns, then positions
    ''' and wires one control per activity. Public so the host can reload after changing the table;
    ''' any exception is shown in a message box, and blocks added before it stay on the panel.
    ''' </summary>
    Public Sub CargaActividades_()

        Dim Tarea As DataRow
        Dim ActividadesConvertidas As Actividad()
        Dim Actividades As Actividad()
        Dim ActLeida As Actividad
        Dim ActUltima As Actividad
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim n As Integer

        Dim HraInicialInt As Date
        Dim HraFinalInt As Date
        Dim HraInicialIntAux As Date
        Dim HraFinalIntAux As Date
        Dim ctrlActividad As CTRL_ACTIVIDAD
        Dim contsiguienteVuelta As Integer
        Dim StrStatus As String
        Try

            ActLeida = Nothing
            ActUltima = Nothing
            i = 0

            ' Previous activities and indicator text are removed before each load, whatever the table holds.
            For n = pnlActividades.Controls.Count - 1 To 0 Step -1
                pnlActividades.Controls(n).Dispose()
            Next
            pnlActividades.Controls.Clear()
            Me.lblIndicador.Text = ""

            If Not dtActividades Is Nothing Then
                If dtActividades.Rows.Count > 0 Then
                    ReDim ActividadesConvertidas(dtActividades.Rows.Count - 1)
                    ReDim Actividades(dtActividades.Rows.Count - 1)

                    ActividadesFueradeHorario = 0

                    For Each Tarea In dtActividades.Rows

                        ' A null FechaInicio leaves the date from the previous row in place, or
                        ' the default date for the first row.
                        If Not IsDBNull(Tarea("FechaInicio")) Then
                            HraInicialIntAux = Tarea("FechaInicio")

                        End If

                        ' The end time is always start plus 30 minutes, taken from FechaInicio,
                        ' whatever DivisionHorario is.
                        HraFinalIntAux = HraInicialIntAux.AddMinutes(30)

                        ' Only the hour is kept here; minutes travel through HraInicio.
                        Actividades(i).Fecha = New Date(HraInicialIntAux.Year, HraInicialIntAux.Month, HraInicialIntAux.Day, Val(Tarea("HoraInicio").ToString.Trim), 0, 0)
                        ' Label que contiene la hora de inicio de la Actividad
                        Actividades(i).HraInicio = String.Format("{0}:{1}", Tarea("HoraInicio").ToString.Trim, Tarea("MinutosInicio").ToString.Trim)
                        ' Label que contiene la hora de Termino de la Actividad
                        Actividades(i).HraFin = String.Format("{0}:{1}", HraFinalIntAux.Hour, HraFinalIntAux.Minute)

                        ' The slot comes from rounding the start down and up to DivisionHorario
                        ' steps: with 30-minute rows, 09:10 gives 09:00 to 09:30 and 09:30 gives
                        ' 09:30 to 10:00, so the slot is exactly one row tall.
                        Actividades(i).HraInicioRedondeado = Format(Redondeo_(Actividades(i).HraInicio), "HH:mm")
                        Actividades(i).HraFinRedondeado = Format(Redondeo2_(Actividades(i).HraInicio), "HH:mm")

                        ' Compared as text. An activity counts as outside when its slot starts
                        ' before the day start or ends after the day end; it is still drawn.
                        If Not (Actividades(i).HraInicioRedondeado >= vHraInicioDia And Actividades(i).HraFinRedondeado <= vHraFinDia) OrElse Actividades(i).HraInicioRedondeado > vHraFinDia Then
                            ActividadesFueradeHorario += 1
                        End If

                        Actividades(i).Documento = 0

                        ' Set Variables de clase actividad
                        Actividades(i).Descripcion = Tarea("Comentario").ToString.Trim
                        ' A null status is treated as 1.
                        If Tarea("StatusId") Is DBNull.Value Then
                            Actividades(i).Status = 1
                        Else
                            Actividades(i).Status = Tarea("StatusId").ToString.Trim
                        End If
                        Actividades(i).Usuario = Tarea("UsuarioAsignado").ToString.Trim
                        Actividades(i).Bloque = 0
                        ' Both ids come from num_doc; MouseUpActividad_ later finds the row again
                        ' by this value.
                        Actividades(i).IdDET = Tarea("num_doc").ToString.Trim
                        Actividades(i).Id = Tarea("num_doc").ToString.Trim

                        ' Column 0 marks the activity as not yet placed.
                        Actividades(i).Columna = 0
                        Actividades(i).HighPriority = Tarea("AltaPrioridad").ToString.Trim

                        i += 1
                    Next

                    If Actividades.Length > 0 Then

                        i = 0

                        j = 0

                        k = 0

                        ' Each pass opens a new column k and places, in table order, every
                        ' unplaced activity that does not overlap one already in k. Example with
                        ' 30-minute rows: starts 09:00, 09:10 and 10:00 give slots 09:00-09:30,
                        ' 09:00-09:30 and 10:00-10:30; pass 1 puts the first and third in column
                        ' 1, pass 2 puts the second in column 2.
                        While (j < Actividades.Length)

                            ' Column k starts empty on each pass, so the overlap test below is false
                            ' for the first unplaced activity of each pass, so every pass places at
                            ' least one activity and the While loop ends after at most one pass per row.
                            ActLeida.HraInicio = "0"
                            ActLeida.HraFin = "0"
                            ActLeida.HraInicioRedondeado = "0"
                            ActLeida.HraFinRedondeado = "0"
                            ActLeida.Documento = "0"
                            k += 1
                            contsiguienteVuelta = 0
                            ' ActUltima is a copy, so the array element is updated through the
                            ' running index contsiguienteVuelta; that lets later activities in the
                            ' same pass see this column as taken.
                            For Each ActUltima In Actividades

                                If ActUltima.Columna = 0 Then

                                    ' Overlap is tested against every activity already placed in
                                    ' column k. Times are compared as "HH:mm" strings, which orders
                                    ' correctly only because they are zero-padded.
                                    If Not SolapaEnColumna_(ActUltima, Actividades, k) Then


                                        ActUltima.Columna = k
                                        Actividades(contsiguienteVuelta).Columna = k

                                        ' ActividadesConvertidas ends up ordered by column, then
                                        ' by table order within a column.
                                        ActividadesConvertidas(j) = ActUltima

                                        j = j + 1


                                    End If

                                    ActLeida = ActUltima

                                End If
                                contsiguienteVuelta = contsiguienteVuelta + 1

                            Next


                        End While


                        ' n is the number of columns used; every block gets the same width, even
                        ' one with no overlaps.
                        n = k


                        For Each ActUltima In ActividadesConvertidas

                            ' Aqui hacemos las previas para obtener los datos para graficar las Actividades


                            HraInicialInt = ActUltima.HraInicioRedondeado
                            HraFinalInt = ActUltima.HraFinRedondeado


                            ' Panel width is shared evenly: a 600-pixel panel with 3 columns gives
                            ' 200 per block, and column 2 starts at X 200.
                            ActUltima.Largo = pnlActividades.Width / n
                            ActUltima.X = (ActUltima.Columna - 1) * ActUltima.Largo
                            ' Top is the slot start's distance from the day start in rows: day
                            ' start 08:00, slot 09:30 and 30-minute rows of 25 pixels give 90 / 30
                            ' * 25 = 75.
                            ActUltima.Y = (DiferenciaMinutos_(vHraInicioDia, HraInicialInt) / vDivisionHorario) * AnchoRenglon
                            ActUltima.Ancho = (DiferenciaMinutos_(HraInicialInt, HraFinalInt) / vDivisionHorario) * AnchoRenglon

                            ' Kept so IniDuracion below can measure the real start from the slot
                            ' start.
                            HraRedondeadaInicial = HraInicialInt

                            ' From here the two times are the real start and end rather than the
                            ' slot bounds.
                            HraInicialInt = ActUltima.HraInicio
                            HraFinalInt = ActUltima.HraFin

                            ctrlActividad = New CTRL_ACTIVIDAD

                            With ctrlActividad
                                .Fecha = ActUltima.Fecha
                                .HraInicio = ActUltima.HraInicio
                                .HraFin = ActUltima.HraFin
                                .Width = ActUltima.Largo
                                .Height = ActUltima.Ancho

                                ' Status 1 to 4 pick a label; any other value shows (???) and
                                ' falls back to the status-1 colours below.
                                Select Case ActUltima.Status
                                    Case 1
                                        StrStatus = "(Programado)"
                                    Case 2
                                        StrStatus = "(En Proceso)"
                                    Case 3
                                        StrStatus = "(Terminado)"
                                    Case 4
                                        StrStatus = "(Cancelado)"
                                    Case Else
                                        StrStatus = "(???)"
                                End Select

                                .Descripcion = String.Format("{0}   {1} {2}", ActUltima.HraInicio, ActUltima.Descripcion, StrStatus)
                                .Documento = ActUltima.Documento
                                .Bloque = ActUltima.Bloque
                                .IdDET = ActUltima.IdDET
                                .Id = ActUltima.Id
                                .Status = ActUltima.Status
                                .Usuario = ActUltima.Usuario


                                .Top = ActUltima.Y
                                .Left = ActUltima.X
                                .HighPriority = ActUltima.HighPriority

                                .ActType = ActUltima.Descripcion

                                Select Case ActUltima.Status
                                    Case 1
                                        .ColorDuracion = vColorDuracion
                                        .ColorFondo = vColorFondo
                                        .ColorTexto = vColorTexto
                                    Case 2
                                        .ColorDuracion = vColorDuracionEnProceso
                                        .ColorFondo = vColorFondoEnProceso
                                        .ColorTexto = vColorTextoEnProceso
                                    Case 3
                                        .ColorDuracion = vColorDuracionTerminado
                                        .ColorFondo = vColorFondoTerminado
                                        .ColorTexto = vColorTextoTerminado
                                    Case 4
                                        .ColorDuracion = vColorDuracionCancelado
                                        .ColorFondo = vColorFondoCancelado
                                        .ColorTexto = vColorTextoCancelado
                                    Case Else
                                        .ColorDuracion = vColorDuracion
                                        .ColorFondo = vColorFondo
                                        .ColorTexto = vColorTexto
                                End Select

                                ' Duracion is the real length in pixels and IniDuracion the offset
                                ' of the real start inside its slot: with 30-minute rows of 20
                                ' pixels, a 09:10 start in the 09:00 slot gives 10 / 30 * 20,
                                ' about 6.7 pixels.
                                .Duracion = (DiferenciaMinutos_(HraInicialInt, HraFinalInt) / vDivisionHorario) * AnchoRenglon
                                .IniDuracion = (DiferenciaMinutos_(HraRedondeadaInicial, HraInicialInt) / vDivisionHorario) * AnchoRenglon
                                ' Each block's events go to this container's handlers, which read
                                ' and write the shared table and drag fields.
                                AddHandler .ActividadDoubleClick, AddressOf ActividadSeleccionada_
                                AddHandler .MouseSobreActividad, AddressOf MovimientoActividad_
                                AddHandler .MouseDownActividad, AddressOf MouseDownActividad_
                                AddHandler .MouseUpActividad, AddressOf MouseUpActividad_
                                AddHandler .CambioStatusActividad, AddressOf CambioStatusActividad_
                                AddHandler .DateChanged, AddressOf DateChanged_
                            End With
                            pnlActividades.Controls.Add(ctrlActividad)

                        Next


                        ' The indicator uses the singular wording for exactly one activity.
                        If ActividadesFueradeHorario > 0 Then
                            If ActividadesFueradeHorario = 1 Then
                                Me.lblIndicador.Text = "Existe " & ActividadesFueradeHorario & " Actividad fuera del Horario Definido"
                            Else
                                Me.lblIndicador.Text = String.Format("Existen {0} Actividades fuera del Horario Definido", ActividadesFueradeHorario)
                            End If

                        Else
                            Me.lblIndicador.Text = ""
                        End If

                    End If
                End If
            End If
        Catch exC As Exception

            MessageBox.Show("Error en CargaActividades_:" & exC.Message, "Aviso")

        End Try
    End Sub
#End Region

#Region "Eventos"
    Public Event RefreshBaseDatos(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event CambioStatusActividad(ByVal sender As Object, ByVal Status As Integer)
    Public Event RefrescadoDeVista(ByVal newdate As Date)
    Public Event DateChanged(ByVal sender As Object, ByVal newDate As Date)

#Region "Aciones sobre Actividades"

    ''' <summary>
    ''' Moves the edited row to its place by start time: copies every other row in order into a
    ''' clone of the table and inserts the edited row before the first row whose start and end, as
    ''' HH:mm text, are both not earlier than its own; if none qualifies, it goes last. Example:
    ''' rows at 08:00, 10:00 and 12:00 with the edited row now at 09:15 give 08:00, 09:15, 10:00,
    ''' 12:00. Any other row sharing its num_doc is dropped. The clone replaces dtActividades, so
    ''' later loads assign columns in this order.
    ''' </summary>
    Private Sub ReordenaDataTable_(ByVal RowModificado As DataRow)

        Dim DataTableOrdenado As New DataTable
        Dim Tarea As DataRow
        Dim HraInicialInt As Date
        Dim StrHraInicial As String
        Dim StrHraFinal As String
        Dim StrHraRedondInicial As String
        Dim StrHraRedondFinal As String
        Dim AVoBien As Boolean

        AVoBien = False

        DataTableOrdenado = dtActividades.Clone

        ' Start text such as 9:5 is converted to a time; the end is taken as start plus 30
        ' minutes.
        HraInicialInt = String.Format("{0}:{1}", RowModificado("HoraInicio"), RowModificado("MinutosInicio"))

        StrHraRedondInicial = Format(HraInicialInt, "HH:mm")

        HraInicialInt = HraInicialInt.AddMinutes(30)

        StrHraRedondFinal = Format(HraInicialInt, "HH:mm")

        For Each Tarea In dtActividades.Rows


            If Tarea("num_doc") <> RowModificado("num_doc") Then

                HraInicialInt = String.Format("{0}:{1}", Tarea("HoraInicio"), Tarea("MinutosInicio"))

                StrHraInicial = Format(HraInicialInt, "HH:mm")

                HraInicialInt = HraInicialInt.AddMinutes(30)

                StrHraFinal = Format(HraInicialInt, "HH:mm")

                If Not AVoBien AndAlso StrHraRedondInicial <= StrHraInicial AndAlso Not StrHraRedondFinal > StrHraFinal Then
                    DataTableOrdenado.ImportRow(RowModificado)
                    DataTableOrdenado.ImportRow(Tarea)
                    AVoBien = True
                Else
                    DataTableOrdenado.ImportRow(Tarea)

                End If

            End If

        Next

        If Not AVoBien Then
            DataTableOrdenado.ImportRow(RowModificado)

        End If

        dtActividades = DataTableOrdenado

    End Sub

    ''' <summary>
    ''' Handles the drop: finds the row under the block's top edge, keeps the block's offset within
    ''' its original slot and shifts start and end by the row change. Example with 30-minute rows of
    ''' 25 pixels and an 08:00 day: a 09:10 block grabbed in the 09:00 row and dropped at Top 80
    ''' lands in row 3 (09:30) and becomes 09:40. The table row with the block's Id is then updated
    ''' and reordered, and RefreshBaseDatos is raised.
    ''' </summary>
    Private Sub MouseUpActividad_(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        Dim rowsModificarMedio As DataRow()
        Dim SegmentosMinutos As Integer
        Dim Fila As Integer
        Dim EsHraInicial As Date
        Dim HraIni As Date
        Dim HraFin As Date
        Dim StrNombreColumna As String
        Dim StrValorFilter As String
        Dim StrHoraInicio As String
        Dim StrHoraFin As String


        ' Skips the drop logic once after a double-click opened an activity.
        If EventoNoNecesario = True Then
            EventoNoNecesario = False
            Exit Sub
        End If

        ' Calculamos la fila para gregar el item
        Fila = sender.Top \ AnchoRenglon
        ' Row labels were written with ToShortTimeString, so this parse relies on the same
        ' culture.
        EsHraInicial = CDate(Horas(Fila).Text)

        HraIni = sender.HraInicio
        HraFin = sender.HraFin

        ' Offsets are measured from the row time saved at mouse-down; DiferenciaMinutos_ ignores
        ' the date parts.
        SegmentosMinutos = DiferenciaMinutos_(HraRedondeadaInicial, HraIni)

        HraIni = EsHraInicial.AddMinutes(SegmentosMinutos)

        StrHoraInicio = Format(HraIni, "HH:mm")
        sender.HraInicio = StrHoraInicio

        SegmentosMinutos = DiferenciaMinutos_(HraRedondeadaInicial, HraFin)

        HraFin = EsHraInicial.AddMinutes(SegmentosMinutos)

        StrHoraFin = Format(HraFin, "HH:mm")
        sender.HraFin = StrHoraFin

        StrNombreColumna = dtActividades.Columns.Item(9).ColumnName

        StrValorFilter = dtActividades.Columns("num_doc").ColumnName

        rowsModificarMedio = dtActividades.Select(StrValorFilter & "=" & sender.Id)

        If rowsModificarMedio.Length > 0 Then

            ' Only HoraInicio and MinutosInicio are written; FechaInicio is left as it was.
            rowsModificarMedio(0)("HoraInicio") = HraIni.Hour
            rowsModificarMedio(0)("MinutosInicio") = HraIni.Minute

            ReordenaDataTable_(rowsModificarMedio(0))

            ' Marked modified only when the block ended in a different row from the one it started
            ' in.
            CType(sender, CTRL_ACTIVIDAD).IsModify = (HraRedondeadaInicial <> EsHraInicial)

            ' Raised only when a row with the block's Id was found.
            RaiseEvent RefreshBaseDatos(sender, New EventArgs)


        End If

    End Sub

    ''' <summary>
    ''' Starts a drag: saves the pointer's offset inside the block so movement keeps the same grab
    ''' point, and stores the time of the row under the block's top edge in HraRedondeadaInicial for
    ''' the drop.
    ''' </summary>
    Private Sub MouseDownActividad_(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim CoorPosicion As Point
        Dim PosVert As Integer

        CoorPosicion = sender.PointToClient(sender.MousePosition)

        CorIni.Y = sender.Top
        CorIni.X = sender.Left

        PosVert = CorIni.Y \ AnchoRenglon

        ' Objetos para el Momimiento
        HraRedondeadaInicial = Horas(PosVert).Text
        sender.DiferenciaX = CoorPosicion.X
        sender.DiferenciaY = CoorPosicion.Y

        ' Keeps the dragged block drawn above its neighbours.
        sender.BringToFront()
    End Sub

    ''' <summary>
    ''' Follows the pointer while any button is held. A position is taken only if the block's left
    ''' and top stay above 0, at least half its width stays inside the panel, and its bottom ends
    ''' less than half a row past the panel's bottom; otherwise the block stays where it last was.
    ''' </summary>
    Private Sub MovimientoActividad_(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim CoorPosicion As Point

        CoorPosicion = sender.parent.PointToClient(sender.parent.MousePosition)


        ' Aqui se controla el movimiento del Objeto hacia adelante y hacia abajo del panel

        If e.Button = MouseButtons.None Then Exit Sub

        CoorPosicion.X = CoorPosicion.X - sender.DiferenciaX
        CoorPosicion.Y = CoorPosicion.Y - sender.DiferenciaY

        If CoorPosicion.X > 0 AndAlso CoorPosicion.X + (sender.Width / 2) < sender.parent.Width _
           AndAlso CoorPosicion.Y > 0 AndAlso CoorPosicion.Y + sender.Height - (AnchoRenglon / 2) < sender.parent.Height Then

            sender.Location = CoorPosicion

        End If

    End Sub

    ''' <summary>
    ''' Opens an activity on double-click. Hour labels are recognised by the lblHora name prefix set
    ''' in CreaHorario_ and open Id 0 at that row's time on this control's date; blocks open their
    ''' own Id at their start hour and minute on their own date. On success the next drop is
    ''' suppressed and RefrescadoDeVista is raised with this control's date.
    ''' </summary>
    Private Sub ActividadSeleccionada_(ByVal Sender As System.Object, ByVal e As System.EventArgs)

        Dim HoraDia As Date
        Dim StrHoraDia As String
        Dim HraInicial As String
        Dim SplitString As String()
        Dim EditAct As Boolean
        Dim EditActividad As Boolean

        EditAct = False
        EditActividad = False

        ' Rescatamos el nombre del control para saber si se hizo un doble click sobre el renglon o sobre la actividad
        If Mid(Sender.Name, 1, 7) = "lblHora" Then
            HoraDia = New Date
            HoraDia = Date.Parse(Sender.text)

            StrHoraDia = Format(HoraDia, "HH:mm")

            ' The creating user defaults to the global user and is replaced by the user chosen on
            ' the host form when that form is an xSCC130011 with a UserBarEditItem.
            Dim IdUsuarioGenera As Integer = LORVAVEX.EVRERA.GLOBAL.gUsuario.ID
            Dim MyForm As Forms.xSCC130011 = TryCast(Me.FindForm(), Forms.xSCC130011)
            If MyForm IsNot Nothing _
               AndAlso MyForm.UserBarEditItem IsNot Nothing Then
                IdUsuarioGenera = CType(MyForm.UserBarEditItem.EditValue, LORVAVEX.MINETRA.WinForms.ABCP.UserTreeInfo).Id
            End If

            If Classes.CLS_Schedule.OpenActivity(0, New Date(vFecha.Year, vFecha.Month, vFecha.Day, HoraDia.Hour, HoraDia.Minute, HoraDia.Second), ScheduleConfigInfo, IdUsuarioGenera) Then
                ' Aqui le indicamos que el Evento del refresh no lo necesita, por que ya se realizó aqui mismo.
                EventoNoNecesario = True
                RaiseEvent RefrescadoDeVista(vFecha)
            End If

            ' Si se hizo doble click sobre una actividad, ejecutamos la funcion que accesa esa actividad

        Else
            HraInicial = Sender.HraInicio
            ' HraInicio is H:m text, so splitting on the colon gives hour and minute.
            SplitString = Split(HraInicial, ":")
            If Classes.CLS_Schedule.OpenActivity(Sender.Id, New Date(Sender.Fecha.Year, Sender.Fecha.Month, Sender.Fecha.Day, Val(SplitString(0).ToString.Trim), Val(SplitString(1).ToString.Trim), 0), ScheduleConfigInfo) Then
                ' Aqui le indicamos que el Evento del refresh no lo necesita, por que ya se realizó aqui mismo.
                EventoNoNecesario = True
                RaiseEvent RefrescadoDeVista(vFecha)
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Metodos Privados"
    ''' <summary>
    ''' True when Act's slot overlaps any activity already in the given column. The test is strict,
    ''' so 09:00-09:30 and 09:30-10:00 do not overlap; Act itself still has column 0, so it never
    ''' matches itself.
    ''' </summary>
    Private Function SolapaEnColumna_(ByVal Act As Actividad, ByVal Lista As Actividad(), ByVal Columna As Integer) As Boolean
        For Each Otra As Actividad In Lista
            If Otra.Columna = Columna AndAlso Act.HraInicioRedondeado < Otra.HraFinRedondeado AndAlso Act.HraFinRedondeado > Otra.HraInicioRedondeado Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Minutes from HoraInicial to HoraFinal within one day: the tick difference is added to
    ''' today's midnight and read back as hours and minutes. Seconds and whole days are dropped and
    ''' a negative difference wraps, so 09:30 to 09:00 gives 23 * 60 + 30 = 1410.
    ''' </summary>
    Private Function DiferenciaMinutos_(ByVal HoraInicial As Date, ByVal HoraFinal As Date) As Integer

        Dim TimeSpanDuracion As Long
        Dim FechaTickInicial As Long
        Dim FechaTickFinal As Long
        Dim Fecha As Date
        Dim DiferenciaMinutos As Integer

        Fecha = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0, 0)
        FechaTickInicial = HoraInicial.Ticks
        FechaTickFinal = HoraFinal.Ticks
        TimeSpanDuracion = FechaTickFinal - FechaTickInicial

        ' Calculamos Minutos de la Actividad
        Fecha = Fecha.AddTicks(TimeSpanDuracion)
        DiferenciaMinutos = CInt(Format(Fecha, "HH")) * 60 + Fecha.Minute

        Return DiferenciaMinutos

    End Function

    ''' <summary>
    ''' When RedondeaAlFinal is true, rounds up to the next multiple of DivisionHorario counted from
    ''' the top of the hour: with 15, minute 20 becomes 30 and minute 30 stays, keeping Hora's date
    ''' and seconds. Otherwise it rounds down through the one-argument overload.
    ''' </summary>
    Private Function Redondeo_(ByVal Hora As Date, ByVal RedondeaAlFinal As Boolean) As Date
        Dim SegmentosMinutos As Integer
        Dim DiferenciaMinutos As Integer

        If RedondeaAlFinal Then
            DiferenciaMinutos = -1
            SegmentosMinutos = vDivisionHorario
            While DiferenciaMinutos < 0
                DiferenciaMinutos = SegmentosMinutos - Hora.Minute
                If DiferenciaMinutos = SegmentosMinutos Then
                    DiferenciaMinutos = 0
                End If
                If DiferenciaMinutos < 0 Then
                    SegmentosMinutos = SegmentosMinutos + vDivisionHorario
                End If
            End While
            Redondeo_ = Hora.AddMinutes(DiferenciaMinutos)


        Else
            Redondeo_ = Redondeo_(Hora)

        End If
    End Function

    ''' <summary>
    ''' Rounds down to the last DivisionHorario step, counted from the top of the hour, that is not
    ''' after Hora: with 30, 09:10 gives 09:00 and 09:30 stays 09:30. The result carries today's
    ''' date and no seconds.
    ''' </summary>
    Private Function Redondeo_(ByVal Hora As Date) As Date

        Dim HoraInicial As New Date(Now.Year, Now.Month, Now.Day, Hora.Hour, 0, 0, 0)
        Dim HoraFinal As New Date(Now.Year, Now.Month, Now.Day, Hora.Hour, Hora.Minute, 0, 0)
        Dim HoraAnterior As Date


        While Not HoraInicial > HoraFinal
            HoraAnterior = HoraInicial
            HoraInicial = HoraInicial.AddMinutes(vDivisionHorario)
        End While

        Return HoraAnterior

    End Function

    ''' <summary>
    ''' Same stepping, but returns the first step strictly after Hora, so a time on a step moves to
    ''' the next one: with 30, 09:10 gives 09:30 and 09:30 gives 10:00. The step can cross into the
    ''' next hour or day.
    ''' </summary>
    Private Function Redondeo2_(ByVal Hora As Date) As Date

        Dim HoraInicial As New Date(Now.Year, Now.Month, Now.Day, Hora.Hour, 0, 0, 0)
        Dim HoraFinal As New Date(Now.Year, Now.Month, Now.Day, Hora.Hour, Hora.Minute, 0, 0)
        Dim HoraPosterior As Date


        While Not HoraInicial > HoraFinal
            HoraPosterior = HoraInicial
            HoraInicial = HoraInicial.AddMinutes(vDivisionHorario)
        End While

        Return HoraInicial

    End Function
#End Region

    ''' <summary>
    ''' Builds one hour label per DivisionHorario step from HraInicioDia, enough to cover up to
    ''' HraFinDia, and sizes the control to hold them plus the date and indicator labels. Example:
    ''' 08:00 to 17:45 with 30-minute rows needs 19.5 rows, rounded up to 20. Labels are appended to
    ''' pnlHorario without clearing it.
    ''' </summary>
    Private Sub CreaHorario_()
        Dim Horario As Label
        Dim NumHoras As Integer

        Dim i As Integer
        Dim HoraFin As Date
        Dim HoraTrabajo As Date
        Dim HoraIni As Date

        ActividadesFueradeHorario = 0

        HoraIni = vHraInicioDia
        HoraFin = vHraFinDia

        HoraTrabajo = HoraIni
        'Calcula el número de Horas de la Jornada de trabajo
        NumHoras = CInt(Math.Ceiling((HoraFin - HoraIni).TotalMinutes / vDivisionHorario))
        'Calcula el Alto del Panel para Actividades
        Me.Height = AnchoRenglon * NumHoras + lblFecha.Height + lblIndicador.Height
        ReDim Horas(NumHoras - 1)
        For i = 0 To NumHoras - 1
            Horario = New Label
            Horario.Top = i * AnchoRenglon
            Horario.Left = pnlHorario.Left
            Horario.Width = pnlHorario.Width
            Horario.Height = AnchoRenglon
            ' Text uses the culture's short time format and is parsed back by the drag handlers.
            Horario.Text = HoraTrabajo.AddMinutes(vDivisionHorario * i).ToShortTimeString
            ' The lblHora prefix is how ActividadSeleccionada_ tells a row label from a block.
            Horario.Name = "lblHora(" & i & ")"
            Horario.TextAlign = ContentAlignment.MiddleCenter
            Horario.BorderStyle = BorderStyle.FixedSingle
            Horas(i) = Horario
            AddHandler Horario.DoubleClick, AddressOf ActividadSeleccionada_
            pnlHorario.Controls.Add(Horario)
        Next
        vAncho = pnlHorario.Height
    End Sub

    ''' <summary>
    ''' Copies a block's new status into column 7 of the row whose column 11 equals the block's Id,
    ''' then raises the change again; the event is raised even when no row matches.
    ''' </summary>
    Private Sub CambioStatusActividad_(ByVal sender As Object, ByVal Status As Integer)
        Dim StrNombreColumna As String
        Dim StrValorFilter As String
        Dim LeerEditInfo As DataRow()

        StrNombreColumna = dtActividades.Columns.Item(9).ColumnName

        StrValorFilter = dtActividades.Columns.Item(11).ColumnName

        LeerEditInfo = dtActividades.Select(StrValorFilter & "=" & sender.Id)

        If LeerEditInfo.Length > 0 Then
            LeerEditInfo(0)(7) = Status
        End If

        RaiseEvent CambioStatusActividad(sender, Status)

    End Sub

    ''' <summary>
    ''' Same lookup, writing the new date into column 0 before raising DateChanged.
    ''' </summary>
    Private Sub DateChanged_(ByVal sender As Object, ByVal newDate As Date)
        Dim StrNombreColumna As String
        Dim StrValorFilter As String
        Dim LeerEditInfo As DataRow()

        StrNombreColumna = dtActividades.Columns.Item(9).ColumnName

        StrValorFilter = dtActividades.Columns.Item(11).ColumnName

        LeerEditInfo = dtActividades.Select(StrValorFilter & "=" & sender.Id)

        If LeerEditInfo.Length > 0 Then
            LeerEditInfo(0)(0) = newDate
        End If

        RaiseEvent DateChanged(sender, newDate)

    End Sub



    ''' <summary>
    ''' The grid is built before the blocks, and both read the layout properties, so those must be
    ''' set before the control loads.
    ''' </summary>
    Private Sub CTRL_CONTENEDOR_DIA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EventoNoNecesario = False
        CreaHorario_()
        CargaActividades_()
    End Sub

End Class
End Namespace
