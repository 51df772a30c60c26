' Draws one scheduled activity as a coloured block with a description label and a duration bar,
' and turns mouse and menu input on it into events for the hosting schedule. Most property values
' are only stored in fields and reach the labels in Load; Descripcion is the exception and
' re-trims the label text at once. MouseDown stamps Momento, and MouseUp compares it with the
' current time to tell quick clicks from long presses, pairing two quick clicks into a
' double-click. The context menu raises status-change codes, and a hidden date picker raises the
' chosen date as DateChanged.
Namespace Schedule.Controls
Public Class CTRL_ACTIVIDAD
    Inherits System.Windows.Forms.UserControl

    Public Event ActividadDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MouseSobreActividad(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseDownActividad(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseUpActividad(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ''' <summary>
    ''' Status is an integer code; the context menu raises 1, 3 or 4, and the Status setter raises
    ''' whatever value it is given.
    ''' </summary>
    Public Event CambioStatusActividad(ByVal sender As Object, ByVal Status As Integer)
    Public Event DateChanged(ByVal sender As Object, ByVal newDate As Date)

    ''' <summary>
    ''' When set, the next MouseUp that would raise MouseUpActividad is swallowed once and the flag
    ''' is cleared instead.
    ''' </summary>
    Private EjecutandoBook As Boolean

    Private vColorFondo As Drawing.Color
    Private vColorTexto As Drawing.Color
    Private vColorDuracion As Drawing.Color
    Private vFecha As Date
    Private vHraInicio As String
    Private vHraFin As String
    Private vDescripcion As String
    Private vDocumento As Integer
    Private vStatus As Integer
    Private vUsuario As String
    Private vDuracion As Integer
    Private vIniDuracion As Integer
    Private vBloque As Integer
    Private vIdDET As Integer
    Private vDiferenciaX As Integer
    Private vDiferenciaY As Integer
    Private vId As Integer
    Private vIsModify As Boolean = False
    ''' <summary>
    ''' Compared with "0" only in Load: "0" gives the regular font, and any other value gives bold.
    ''' </summary>
    Private vHighPriority As String = "0"
    Private vActType As String

    ''' <summary>
    ''' Wired to the panel, both labels and the control itself, so a double-click anywhere on the
    ''' block is handled the same way.
    ''' </summary>
    Private Sub CTRL_ACTIVIDAD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlActividad.DoubleClick, lblActividad.DoubleClick, lblDuracion.DoubleClick, Me.DoubleClick
        ToolTip1.Dispose()
        ' The MouseUp that follows a native double-click is treated as a slow press.
        Me.Momento = DateTime.MinValue
        RaiseEvent ActividadDoubleClick(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' ClicRapido is armed by a first quick click, and UltimoClic keeps that click's MouseDown time
    ''' so a second quick click can be paired with it.
    ''' </summary>
    Private ClicRapido As Boolean
    Private UltimoClic As DateTime

    ''' <summary>
    ''' Applies the stored colours, font weight and duration bar once; changing ColorFondo,
    ''' ColorTexto, ColorDuracion, Duracion, IniDuracion or HighPriority later does not restyle the
    ''' control by itself.
    ''' </summary>
    Private Sub CTRL_ACTIVIDAD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim FontBold As New Drawing.Font(lblActividad.Font, FontStyle.Bold)
        Dim Font As New Drawing.Font(lblActividad.Font, FontStyle.Regular)

        CargaDuracion_()
        lblActividad.BackColor = vColorFondo
        lblActividad.ForeColor = vColorTexto
        Me.pnlActividad.BackColor = vColorFondo
        If vHighPriority = "0" Then
            lblActividad.Font = Font
        Else
            lblActividad.Font = FontBold
        End If
        Me.ClicRapido = False
    End Sub
    ''' <summary>
    ''' MouseDown time of the current press, read by MouseUp; it starts as DateTime.MinValue, so a
    ''' MouseUp with no recorded press counts as slow.
    ''' </summary>
    Dim Momento As DateTime

    Private Sub CTRL_ACTIVIDAD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlActividad.MouseDown, lblActividad.MouseDown, lblDuracion.MouseDown, MyBase.MouseDown
        ' A right-click on an activity with Status below 3 opens the status menu at the cursor and
        ' returns before Momento is stamped. With Status 3 or higher it falls through and is
        ' handled like any other press.
        If e.Button = System.Windows.Forms.MouseButtons.Right And Me.Status < 3 Then
            Me.cmStatus.Show(Me, Me.PointToClient(Control.MousePosition))
            Exit Sub
        End If
        Momento = Now()
        RaiseEvent MouseDownActividad(Me, e)
    End Sub
    Private Sub CTRL_ACTIVIDAD_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlActividad.MouseMove, lblActividad.MouseMove, lblDuracion.MouseMove, MyBase.MouseMove
        ' Parsed as (e.Button = Right) = False, so only non-right-button drags on activities with
        ' Status below 3 are forwarded.
        If e.Button = System.Windows.Forms.MouseButtons.Right = False And Me.Status < 3 Then
            RaiseEvent MouseSobreActividad(Me, e)
        End If
    End Sub

    Private Sub CTRL_ACTIVIDAD_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover, pnlActividad.MouseHover, lblActividad.MouseHover, lblDuracion.MouseHover
        ' Set on whichever part the mouse is over, because each child control has its own tooltip
        ' entry.
        ToolTip1.SetToolTip(CType(sender, Control), vDescripcion)
    End Sub

    Private Sub CTRL_ACTIVIDAD_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, pnlActividad.MouseUp, lblActividad.MouseUp, lblDuracion.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right = False And Me.Status < 3 Then
            ' DateTime ticks are 100 ns each, so 1400000 ticks is 140 ms of holding the button.
            Dim DurationMaxClick As Long = 1400000
            'Recuerden que el mouse down es el principio de un eveto y el mouse up el final
            'El algoritmo a continuación marca el tiempo con el que se inició el evento y el tiempo con el que finalizó
            Dim Rapido As Long
            ' Measures only how long the button was held. Momento comes from the last MouseDown
            ' that got past the right-click check, or is cleared by a native double-click.
            Rapido = Now().Ticks - Me.Momento.Ticks
            ' Example: a press held 0.1 s gives Rapido = 1000000, which is below the limit and
            ' counts as quick; one held 0.5 s gives 5000000 and takes the slow branch.
            If Rapido < DurationMaxClick Then
                ' The first quick click only arms ClicRapido and raises nothing. A second quick
                ' click within the system double-click time raises ActividadDoubleClick and then
                ' MouseUpActividad. A slow press clears the armed state.
                If Me.ClicRapido AndAlso (Me.Momento - Me.UltimoClic).TotalMilliseconds <= System.Windows.Forms.SystemInformation.DoubleClickTime Then
                    Me.ClicRapido = False
                    RaiseEvent ActividadDoubleClick(Me, New System.EventArgs)
                    If Me.EjecutandoBook = False Then
                        RaiseEvent MouseUpActividad(Me, e)
                    Else
                        Me.EjecutandoBook = False
                    End If
                Else
                    Me.ClicRapido = True
                    Me.UltimoClic = Me.Momento
                End If
            Else
                ' A long press ends any pending quick-click pairing and is reported as an ordinary
                ' mouse-up, for example the end of a drag.
                Me.ClicRapido = False
                If Me.EjecutandoBook = False Then
                    RaiseEvent MouseUpActividad(Me, e)
                Else
                    Me.EjecutandoBook = False
                End If
            End If
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Asks the host for status 3. Status itself is not changed here, so the host must set
        ' Status if the change is accepted.
        RaiseEvent CambioStatusActividad(Me, 3)
        Exit Sub
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent CambioStatusActividad(Me, 2)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Asks the host for status 1 and leaves Status unchanged.
        RaiseEvent CambioStatusActividad(Me, 1)
        Exit Sub
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Asks the host for status 4 and leaves Status unchanged.
        RaiseEvent CambioStatusActividad(Me, 4)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Marks the menu item for the current Status before the menu opens. Status 1 and 2 both check
    ''' MenuItem3, and 3 and 4 also disable the items for other codes.
    ''' </summary>
    Private Sub cmStatus_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmStatus.Popup
        Select Case Status
            Case 1
                MenuItem3.Checked = True
            Case 2
                MenuItem3.Checked = True
            Case 3
                MenuItem1.Checked = True
                MenuItem3.Enabled = False
                MenuItem4.Enabled = False
            Case 4
                MenuItem4.Checked = True
                MenuItem3.Enabled = False
                MenuItem1.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Public so the host can re-trim after resizing the label; it is otherwise run only when
    ''' Descripcion is set.
    ''' </summary>
    Public Sub AjustaTexto_()
        Dim Prom As Integer = 6
        ' Assumes about 6 pixels per character. Example: a 60-pixel label gives NumChar 10, so a
        ' 15-character description shows its first 7 characters plus "...".
        Dim NumChar As Integer = lblActividad.Width \ Prom

        ' With NumChar below 3 there is no room for the ellipsis, so the full text is shown and
        ' the label clips it.
        If vDescripcion.Length > NumChar AndAlso NumChar >= 3 Then
            lblActividad.Text = Mid(vDescripcion, 1, NumChar - 3) & "..."
        Else
            lblActividad.Text = vDescripcion
        End If
    End Sub

    ''' <summary>
    ''' Positions the duration bar vertically in pixels: IniDuracion is its top offset and Duracion
    ''' its height.
    ''' </summary>
    Private Sub CargaDuracion_()
        lblDuracion.Top = vIniDuracion
        lblDuracion.Height = vDuracion
        lblDuracion.BackColor = vColorDuracion
    End Sub


    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        dtpMoveItem.Top = lblActividad.Top
        ' Places the hidden date picker level with the label's top, with its left edge at the
        ' label's horizontal centre.
        dtpMoveItem.Left = CInt(lblActividad.Left + lblActividad.Width / 2)
        dtpMoveItem.Visible = True
    End Sub

    ''' <summary>
    ''' Any value change, including scrolling through the calendar, hides the picker and raises
    ''' DateChanged with the picked date; the activity's Fecha is not updated here.
    ''' </summary>
    Private Sub dtpMoveItem_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpMoveItem.ValueChanged
        Dim newDate As Date = dtpMoveItem.Value
        dtpMoveItem.Visible = False
        RaiseEvent DateChanged(Me, newDate)
    End Sub

    ''' <summary>
    ''' Leaving the picker without picking a date just hides it, so no DateChanged is raised.
    ''' </summary>
    Private Sub dtpMoveItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpMoveItem.LostFocus
        dtpMoveItem.Visible = False
    End Sub

    ''' <summary>
    ''' A click on any part of the block (this label, the duration bar or the panel) dismisses an
    ''' open date picker.
    ''' </summary>
    Private Sub lblActividad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblActividad.Click
        Me.dtpMoveItem.Visible = False
    End Sub

    Private Sub lblDuracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDuracion.Click
        Me.dtpMoveItem.Visible = False
    End Sub

    Private Sub pnlActividad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlActividad.Click
        Me.dtpMoveItem.Visible = False
    End Sub

    Public Property ActType() As String
        Get
            Return Me.vActType
        End Get
        Set(ByVal Value As String)
            Me.vActType = Value
        End Set
    End Property

    Public Property HighPriority() As String
        Get
            Return Me.vHighPriority
        End Get
        Set(ByVal Value As String)
            Me.vHighPriority = Value
        End Set
    End Property

    ''' <summary>
    ''' The three colour properties only store values; Load copies them onto the labels and panel.
    ''' </summary>
    Public Property ColorFondo() As Drawing.Color
        Get
            Return vColorFondo
        End Get
        Set(ByVal Value As Drawing.Color)
            vColorFondo = Value
        End Set
    End Property

    Public Property ColorTexto() As Drawing.Color
        Get
            Return vColorTexto
        End Get
        Set(ByVal Value As Drawing.Color)
            vColorTexto = Value
        End Set
    End Property

    Public Property ColorDuracion() As Drawing.Color
        Get
            Return vColorDuracion
        End Get
        Set(ByVal Value As Drawing.Color)
            vColorDuracion = Value
        End Set
    End Property

    Public Property Fecha() As Date
        Get
            Return vFecha
        End Get
        Set(ByVal Value As Date)
            vFecha = Value
        End Set
    End Property

    Public Property HraInicio() As String
        Get
            Return vHraInicio
        End Get
        Set(ByVal Value As String)
            vHraInicio = Value
        End Set
    End Property

    Public Property HraFin() As String
        Get
            Return vHraFin
        End Get
        Set(ByVal Value As String)
            vHraFin = Value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return vDescripcion
        End Get
        Set(ByVal Value As String)

            vDescripcion = Value
            ' Re-trims immediately against the label's current width, so setting Descripcion after
            ' the label is sized gives the correct ellipsis.
            AjustaTexto_()
        End Set
    End Property

    Public Property Documento() As Integer
        Get
            Return vDocumento
        End Get
        Set(ByVal Value As Integer)
            vDocumento = Value
        End Set
    End Property

    Public Property Status() As Integer
        Get
            Return vStatus
        End Get
        Set(ByVal Value As Integer)
            vStatus = Value
            ' Raises CambioStatusActividad on every assignment, even when the value is the same,
            ' so handlers that set Status themselves will be re-entered.
            RaiseEvent CambioStatusActividad(Me, Value)
        End Set
    End Property

    Public Property Usuario() As String
        Get
            Return vUsuario
        End Get
        Set(ByVal Value As String)
            vUsuario = Value
        End Set
    End Property

    ''' <summary>
    ''' Height of the duration bar in pixels, applied only in Load through CargaDuracion_.
    ''' </summary>
    Public Property Duracion() As Integer
        Get
            Return vDuracion
        End Get
        Set(ByVal Value As Integer)
            vDuracion = Value
        End Set
    End Property

    ''' <summary>
    ''' Top offset of the duration bar in pixels, applied only in Load.
    ''' </summary>
    Public Property IniDuracion() As Integer
        Get
            Return vIniDuracion
        End Get
        Set(ByVal Value As Integer)
            vIniDuracion = Value
        End Set
    End Property

    Public Property Bloque() As Integer
        Get
            Return vBloque
        End Get
        Set(ByVal Value As Integer)
            vBloque = Value
        End Set
    End Property

    Public Property IdDET() As Integer
        Get
            Return vIdDET
        End Get
        Set(ByVal Value As Integer)
            vIdDET = Value
        End Set
    End Property

    Public Property DiferenciaX() As Integer
        Get
            Return vDiferenciaX
        End Get
        Set(ByVal Value As Integer)
            vDiferenciaX = Value
        End Set
    End Property

    Public Property DiferenciaY() As Integer
        Get
            Return vDiferenciaY
        End Get
        Set(ByVal Value As Integer)
            vDiferenciaY = Value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return vId
        End Get
        Set(ByVal Value As Integer)
            vId = Value
        End Set
    End Property

    Public Property IsModify() As Boolean
        Get
            Return vIsModify
        End Get
        Set(ByVal Value As Boolean)
            vIsModify = Value
        End Set
    End Property
End Class
End Namespace
