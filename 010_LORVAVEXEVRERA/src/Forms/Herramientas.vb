' Small tool dialogs, each built entirely in code from docked controls. Calculadora and Calendario
' open modally on a caller's text box and write back into it only when closed with OK. Agenda,
' Mensajes and mensajes_visor read dbMENSAJES through SqlHelper in OnLoad, using
' [GLOBAL].CONFIG.PassConnectionString and a timeout of 30, so their data is read each time one
' loads. mensajes_visor shows one notice and reports back which way the caller should step. The
' rest list shortcuts, run a query behind a progress bar, or show a payments summary from
' properties set before showing.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Forms
''' <summary>
''' Calculator: an arithmetic expression and its result. Calcula_ opens it on a text box and writes
''' the result back into it.
''' </summary>
Public Class Calculadora
    Inherits Form

    Private ReadOnly txtExpresion As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly lblResultado As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleRight, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 14)}
    Private ReadOnly btnAceptar As New Button With {.Text = "&Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "Calculadora"
        Size = New Size(300, 160)
        StartPosition = FormStartPosition.CenterParent
        ' The Fill control is added first so it is laid out after the Top and Bottom controls and
        ' takes only the space they leave; added last, it would sit under them.
        Controls.Add(lblResultado)
        Controls.Add(txtExpresion)
        Controls.Add(btnAceptar)
        AcceptButton = btnAceptar
        ' Recomputes on every keystroke, so the label always shows the current result, or blank
        ' while the text is not a valid expression.
        AddHandler txtExpresion.TextChanged, Sub() lblResultado.Text = Resultado()
    End Sub

    ''' <summary>
    ''' Value of the expression (+ - * / and parentheses), or "" when it is not valid.
    ''' </summary>
    Public Function Resultado() As String
        Try
            ' Blank or all-space text gives "" without evaluating anything.
            If txtExpresion.Text.Trim = "" Then Return ""
            ' DataTable.Compute evaluates the text as a DataColumn expression, so its syntax
            ' applies. For example "2*(3+4)" gives "14".
            Return Convert.ToString(New DataTable().Compute(txtExpresion.Text, Nothing))
        Catch ex As Exception
            ' Any failure to parse or evaluate, such as the incomplete "2+", becomes "" instead of
            ' an exception.
            Return ""
        End Try
    End Function

    Public Sub Calcula_(ByVal Sender As Object)
        Dim box As TextBoxBase = TryCast(Sender, TextBoxBase)
        ' Only a TextBoxBase sender is read or written; any other sender still opens the
        ' calculator, but nothing is copied back.
        If box IsNot Nothing Then txtExpresion.Text = box.Text
        ' The result is computed again after closing and written only when it is not blank, so an
        ' invalid expression leaves the caller's text as it was.
        If ShowDialog() = DialogResult.OK AndAlso box IsNot Nothing AndAlso Resultado() <> "" Then box.Text = Resultado()
    End Sub
End Class

''' <summary>
''' Calendar. Fecha_ opens it on a text box and writes the date picked into it.
''' </summary>
Public Class Calendario
    Inherits Form

    ''' <summary>
    ''' With one date at most selectable, SelectionStart is the date picked.
    ''' </summary>
    Private ReadOnly calFecha As New MonthCalendar With {.Dock = DockStyle.Fill, .MaxSelectionCount = 1}
    Private ReadOnly btnAceptar As New Button With {.Text = "&Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "Calendario"
        Size = New Size(260, 240)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(calFecha)
        Controls.Add(btnAceptar)
        AcceptButton = btnAceptar
    End Sub

    Public Sub Fecha_(ByVal Sender As Object)
        Dim box As TextBoxBase = TryCast(Sender, TextBoxBase)
        ' The calendar starts on the box's date only when IsDate accepts its text; otherwise it
        ' keeps its own default.
        If box IsNot Nothing AndAlso IsDate(box.Text) Then calFecha.SetDate(CDate(box.Text))
        ' The short date string uses the current culture, the same one IsDate reads with, so
        ' reopening on this box starts on the date written.
        If ShowDialog() = DialogResult.OK AndAlso box IsNot Nothing Then box.Text = calFecha.SelectionStart.ToShortDateString
    End Sub
End Class

''' <summary>
''' The signed-in user's scheduled notices (messages of type A).
''' </summary>
Public Class Agenda
    Inherits Form

    Private ReadOnly grdAgenda As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}

    Public Sub New()
        Text = "Agenda"
        Size = New Size(600, 400)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(grdAgenda)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' With no signed-in user no query runs and the grid stays empty.
        If [GLOBAL].gUsuario IsNot Nothing Then
            ' Only type A rows addressed to the signed-in user, oldest start date first.
            grdAgenda.DataSource = SqlHelper.ExecuteDatatable("SELECT MFHAINI77 AS Fecha, MHORAINI AS Hora, MASUNTO AS Asunto, MUBICACION AS Ubicacion, MLINEA177 AS Mensaje " &
                                                              "FROM dbMENSAJES WHERE MCVEDES77 = @User AND MTIPO__77 = 'A' ORDER BY MFHAINI77",
                                                              New Hashtable From {{"@User", [GLOBAL].gUsuario.ID}}, [GLOBAL].CONFIG.PassConnectionString, 30)
        End If
        ' The base OnLoad runs after the grid is bound, so Load handlers already see the data.
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' Messages received by a user (type M unless another type is given).
''' </summary>
Public Class Mensajes
    Inherits Form

    Private ReadOnly grdMensajes As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}
    Private ReadOnly m_Usuario As CLS_USUARIO
    Private ReadOnly m_Tipo As String

    Public Sub New(ByVal Usuario As CLS_USUARIO)
        Me.New(Usuario, "M")
    End Sub
    ''' <summary>
    ''' Tipo goes into the query as given; the one-argument constructor passes "M".
    ''' </summary>
    Public Sub New(ByVal Usuario As CLS_USUARIO, ByVal Tipo As String)
        m_Usuario = Usuario
        m_Tipo = Tipo
        Text = "Mensajes"
        Size = New Size(600, 400)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(grdMensajes)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If m_Usuario IsNot Nothing Then
            ' Newest capture date first, filtered by both the user and the type.
            grdMensajes.DataSource = SqlHelper.ExecuteDatatable("SELECT MFHACAP77 AS Fecha, MNOMORI77 AS Remitente, MASUNTO AS Asunto, MLINEA177 AS Mensaje " &
                                                                "FROM dbMENSAJES WHERE MCVEDES77 = @User AND MTIPO__77 = @Tipo ORDER BY MFHACAP77 DESC",
                                                                New Hashtable From {{"@User", m_Usuario.ID}, {"@Tipo", m_Tipo}}, [GLOBAL].CONFIG.PassConnectionString, 30)
        End If
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' One flag of a user (a dbMENSAJES row of type A, by its ID) with buttons to step to the previous
''' flag (action 0) or the next one (action 1); closing it any other way asks to return
''' (ReturnRequested). The caller walks its list and sets firstRecord and lastRecord.
''' </summary>
Public Class mensajes_visor
    Inherits Form

    Private ReadOnly lblMensaje As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(6)}
    Private ReadOnly pnlBotones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
    Private ReadOnly btnRegresar As New Button With {.Text = "&Regresar"}
    Private ReadOnly btnSiguiente As New Button With {.Text = "&Siguiente >"}
    Private ReadOnly btnAnterior As New Button With {.Text = "< &Anterior"}
    Private ReadOnly m_Usuario As CLS_USUARIO
    Private ReadOnly m_Id As Integer

    ''' <summary>
    ''' firstRecord and lastRecord must be set before the form loads, because OnLoad reads them once
    ''' to enable the step buttons.
    ''' </summary>
    Public Property firstRecord As Boolean
    Public Property lastRecord As Boolean
    ''' <summary>
    ''' Set only by Paso: 0 for Anterior, 1 for Siguiente. It keeps its previous value, 0 by
    ''' default, when the form is closed another way, so callers test ReturnRequested first.
    ''' </summary>
    Public Property action As Integer
    ''' <summary>
    ''' Stays True unless Paso runs, so Regresar, the title-bar close box and any other close all
    ''' report a return.
    ''' </summary>
    Public Property ReturnRequested As Boolean = True

    Public Sub New(ByVal Usuario As CLS_USUARIO, ByVal Id As Integer)
        m_Usuario = Usuario
        m_Id = Id
        Text = "Avisos"
        Size = New Size(480, 260)
        StartPosition = FormStartPosition.CenterParent
        ' Right-to-left flow puts the first control added on the right, so the buttons read
        ' Anterior, Siguiente, Regresar from left to right.
        pnlBotones.Controls.AddRange({btnRegresar, btnSiguiente, btnAnterior})
        Controls.Add(lblMensaje)
        Controls.Add(pnlBotones)
        AddHandler btnAnterior.Click, Sub() Paso(0)
        AddHandler btnSiguiente.Click, Sub() Paso(1)
        AddHandler btnRegresar.Click, Sub() Close()
    End Sub

    Private Sub Paso(ByVal Accion As Integer)
        action = Accion
        ' Cleared before Close so the caller, reading after the dialog returns, sees a step rather
        ' than a return.
        ReturnRequested = False
        Close()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        btnAnterior.Enabled = Not firstRecord
        btnSiguiente.Enabled = Not lastRecord
        If m_Usuario IsNot Nothing Then
            ' The user's ID is part of the WHERE, so an ID belonging to another user finds no row
            ' and the label stays blank.
            Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT MFHAINI77, MHORAINI, MNOMORI77, MASUNTO, MLINEA177 FROM dbMENSAJES WHERE ID = @Id AND MCVEDES77 = @User",
                                                             New Hashtable From {{"@Id", m_Id}, {"@User", m_Usuario.ID}}, [GLOBAL].CONFIG.PassConnectionString, 30)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    ' Start date and hour on the first line, then sender, subject, a blank line
                    ' and the body; vbCrLf is argument 0 so it can be reused for each break.
                    lblMensaje.Text = String.Format("{1} {2}{0}De: {3}{0}Asunto: {4}{0}{0}{5}", vbCrLf, .Item("MFHAINI77"), .Item("MHORAINI"), .Item("MNOMORI77"), .Item("MASUNTO"), .Item("MLINEA177"))
                End With
            End If
        End If
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' Keyboard shortcuts of a screen: each key beside what it does.
''' </summary>
Public Class Teclas
    Inherits Form

    Public Sub New(ByVal Keys As String(), ByVal Descriptions As String())
        Text = "Teclas de función"
        Size = New Size(420, 320)
        StartPosition = FormStartPosition.CenterParent
        Dim list As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
        list.Columns.Add("Tecla", 120)
        list.Columns.Add("Descripción", 260)
        ' Keys and descriptions are paired by position, and the shorter array sets the count; for
        ' example, 5 keys and 3 descriptions give 3 rows.
        For i As Integer = 0 To Math.Min(Keys.Length, Descriptions.Length) - 1
            list.Items.Add(New ListViewItem({Keys(i), Descriptions(i)}))
        Next
        Controls.Add(list)
    End Sub
End Class

''' <summary>
''' Runs a query and hands back its rows in Tabla.
''' </summary>
Public Class frmLlenaTabla
    Inherits Form

    Private ReadOnly m_Query As String
    Private ReadOnly m_ConnectionString As String

    Public Property Tabla As DataTable

    Public Sub New(ByVal Query As String, ByVal ConnectionString As String)
        m_Query = Query
        m_ConnectionString = ConnectionString
        Text = "Leyendo información..."
        Size = New Size(300, 80)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(New ProgressBar With {.Dock = DockStyle.Fill, .Style = ProgressBarStyle.Marquee})
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        ' The query runs in OnShown, after the window is visible, and DoEvents lets it paint
        ' before the call holds the UI thread.
        MyBase.OnShown(e)
        Application.DoEvents()
        Try
            ' Callers read Tabla after the dialog returns; if the query throws, Tabla is not
            ' assigned.
            Tabla = SqlHelper.ExecuteDatatable(m_Query, m_ConnectionString)
        Finally
            ' Finally closes the form even when the query throws, so the dialog does not stay
            ' open.
            Close()
        End Try
    End Sub
End Class

''' <summary>
''' Summary of the payments applied to an account's invoices up to a cut date.
''' </summary>
Public Class frmPagosAfactura
    Inherits Form

    Private ReadOnly lblDatos As New Label With {.Dock = DockStyle.Fill}

    Public Property CveCtaContable As String
    Public Property Referencia As String
    Public Property Saldo As String
    Public Property FhaCorte As Date
    Public Property lEsconderVentanaVacia As Boolean

    Public Sub New()
        Text = "Pagos a facturas"
        Size = New Size(360, 160)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(lblDatos)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The properties are formatted once at load, so they must be set before showing; {4:d}
        ' prints the cut date in the short date format.
        lblDatos.Text = String.Format("Cuenta: {1}{0}Referencia: {2}{0}Saldo: {3}{0}Fecha de corte: {4:d}", vbCrLf, CveCtaContable, Referencia, Saldo, FhaCorte)
        MyBase.OnLoad(e)
    End Sub
End Class
End Namespace
