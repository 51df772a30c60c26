' Builds the modal dialogs through which eBook collects input. The three prompt dialogs share one
' layout made by BuildPromptForm; they differ only in title and in which public panel the caller
' fills with question controls before showing them. Those three report the user's choice through
' DialogResult, so callers open them with ShowDialog and read OK or Cancel. frmCopiarTablero and
' frmRemplaceBooksinWS close without setting DialogResult and expose a selection flag instead,
' plus the rewritten query for the latter. These values only have meaning once the form has
' closed.
Namespace eBook

''' <summary>
''' Dialog that asks the values of a template filter: the caller adds one CTRL_SELFILTRO per
''' question to pnlFilterContainer; Aceptar closes it with DialogResult OK.
''' </summary>
Public Class frmInputTemplateFilters
	Inherits Form

	''' <summary>
	''' Public so the caller can add one control per question before ShowDialog. BuildPromptForm
	''' docks it to fill the space above the buttons and turns on scrolling.
	''' </summary>
	Public pnlFilterContainer As New Panel()
	''' <summary>
	''' Public so question controls can write their hint into its first panel while they hold focus.
	''' Its two panels are created by BuildPromptForm.
	''' </summary>
	Public StaBar As New StatusBar()
	''' <summary>
	''' WithEvents lets the Handles clauses below bind Click. BuildPromptForm also makes this the
	''' AcceptButton, so pressing Enter runs the same handler.
	''' </summary>
	Private WithEvents btnAceptar As New Button()
	Private WithEvents btnCancelar As New Button()

	Public Sub New()
		MyBase.New()
		' The field initializers have already created the panel, bar and buttons here, so the
		' shared builder only places and configures them.
		BuildPromptForm(Me, "Filtros", pnlFilterContainer, StaBar, btnAceptar, btnCancelar)
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
		' On a form shown with ShowDialog, this value is what the call returns to the caller;
		' Close then ends the modal loop.
		Me.DialogResult = DialogResult.OK
		Me.Close()
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
		' Also reached by Esc, because BuildPromptForm makes this button the form's CancelButton.
		Me.DialogResult = DialogResult.Cancel
		Me.Close()
	End Sub

	''' <summary>
	''' Lays out a prompt dialog: work panel, Aceptar/Cancelar buttons and a two-panel status bar
	''' (panel 1 shows the F4 hint of the row in focus).
	''' </summary>
	Friend Shared Sub BuildPromptForm(ByVal frm As Form, ByVal title As String, ByVal work As Panel, ByVal bar As StatusBar, ByVal ok As Button, ByVal cancel As Button)
		frm.Text = title
		frm.StartPosition = FormStartPosition.CenterScreen
		frm.Size = New System.Drawing.Size(640, 300)
		bar.ShowPanels = True
		' Panel 1 sizes itself to its text so the whole hint shows. Panel 2 springs to take the
		' remaining width.
		bar.Panels.Add(New StatusBarPanel() With {.AutoSize = StatusBarPanelAutoSize.Contents})
		bar.Panels.Add(New StatusBarPanel() With {.AutoSize = StatusBarPanelAutoSize.Spring})
		' Button strip docked at the bottom; its 36 pixels fit the 24-pixel buttons placed at y 6
		' with a margin below.
		Dim buttons As New Panel() With {.Dock = DockStyle.Bottom, .Height = 36}
		ok.Text = "Aceptar"
		ok.SetBounds(8, 6, 90, 24)
		cancel.Text = "Cancelar"
		cancel.SetBounds(104, 6, 90, 24)
		buttons.Controls.AddRange(New Control() {ok, cancel})
		' With Fill and AutoScroll, the work panel takes whatever the strip and status bar leave
		' and scrolls when the questions overflow the 300-pixel window.
		work.Dock = DockStyle.Fill
		work.AutoScroll = True
		' The order of Add matters because WinForms docks the last-added control first. The status
		' bar claims the very bottom, the button strip sits above it, and the Fill panel, added
		' first, gets only what remains.
		frm.Controls.Add(work)
		frm.Controls.Add(buttons)
		frm.Controls.Add(bar)
		' Enter and Esc then click Aceptar and Cancelar, so keyboard use goes through the same
		' handlers as the mouse.
		frm.AcceptButton = ok
		frm.CancelButton = cancel
	End Sub

End Class

''' <summary>
''' Dialog that asks the prompts of a report: one CTRL_PARTBOOK per prompt in pnlAreaTrabajo.
''' </summary>
Public Class frmInputRepPrompts
	Inherits Form

	Public pnlAreaTrabajo As New Panel()
	Public stabar As New StatusBar()
	Private WithEvents btnAceptar As New Button()
	Private WithEvents btnCancelar As New Button()

	Public Sub New()
		MyBase.New()
		' Shares the filter dialog's layout builder, so a change to that builder changes this
		' dialog as well.
		frmInputTemplateFilters.BuildPromptForm(Me, "Parámetros del reporte", pnlAreaTrabajo, stabar, btnAceptar, btnCancelar)
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
		Me.DialogResult = DialogResult.OK
		Me.Close()
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
		Me.DialogResult = DialogResult.Cancel
		Me.Close()
	End Sub

End Class

''' <summary>
''' Dialog that asks the questions of a report: one CTRL_SELPROMPT per question in pnlAreaTrabajo.
''' </summary>
Public Class frmInputReportQuestions
	Inherits Form

	Public pnlAreaTrabajo As New Panel()
	Public StaBar As New StatusBar()
	Private WithEvents btnAceptar As New Button()
	Private WithEvents btnCancelar As New Button()

	Public Sub New()
		MyBase.New()
		frmInputTemplateFilters.BuildPromptForm(Me, "Preguntas del reporte", pnlAreaTrabajo, StaBar, btnAceptar, btnCancelar)
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
		Me.DialogResult = DialogResult.OK
		Me.Close()
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
		Me.DialogResult = DialogResult.Cancel
		Me.Close()
	End Sub

End Class

''' <summary>
''' Asks the name and the formula configuration file of a copy of a dashboard.
''' </summary>
Public Class frmCopiarTablero
	Inherits Form

	Public txtNombreTablero As New TextBox()
	Public txtArchivoConfiguracion As New TextBox()
	Private WithEvents btnAceptar As New Button()
	Private WithEvents btnCancelar As New Button()
	''' <summary>
	''' Stays False unless Aceptar passes validation. Cancelar and the window's close box both leave
	''' it False, so callers test SELECCIONOK to tell accept from cancel.
	''' </summary>
	Private m_SeleccionOk As Boolean = False

	Public ReadOnly Property SELECCIONOK() As Boolean
		Get
			Return m_SeleccionOk
		End Get
	End Property

	Public Sub New()
		MyBase.New()
		Me.Text = "Copiar tablero"
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.FormBorderStyle = FormBorderStyle.FixedDialog
		Me.ClientSize = New System.Drawing.Size(420, 120)
		Dim lblNombre As New Label() With {.Text = "Nombre del tablero"}
		lblNombre.SetBounds(8, 12, 140, 20)
		txtNombreTablero.SetBounds(150, 10, 260, 20)
		' Typing is capped at 49 characters for the name; the configuration file box below is
		' capped at 19.
		txtNombreTablero.MaxLength = 49
		Dim lblArchivo As New Label() With {.Text = "Archivo de configuración"}
		lblArchivo.SetBounds(8, 42, 140, 20)
		txtArchivoConfiguracion.SetBounds(150, 40, 260, 20)
		txtArchivoConfiguracion.MaxLength = 19
		btnAceptar.Text = "Aceptar"
		btnAceptar.SetBounds(224, 84, 90, 24)
		btnCancelar.Text = "Cancelar"
		btnCancelar.SetBounds(320, 84, 90, 24)
		Me.Controls.AddRange(New Control() {lblNombre, txtNombreTablero, lblArchivo, txtArchivoConfiguracion, btnAceptar, btnCancelar})
		Me.AcceptButton = btnAceptar
		Me.CancelButton = btnCancelar
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
		' Trim makes whitespace-only input count as empty; for example "   " fails. The dialog
		' stays open with a warning until both boxes hold text.
		If txtNombreTablero.Text.Trim() = String.Empty OrElse txtArchivoConfiguracion.Text.Trim() = String.Empty Then
			MessageBox.Show("Debe capturar el nombre y el archivo de configuración.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Return
		End If
		' Set before Close so the flag is already True when ShowDialog returns to the caller.
		m_SeleccionOk = True
		Me.Close()
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
		m_SeleccionOk = False
		Me.Close()
	End Sub

End Class

''' <summary>
''' For a report built on a common template: lists the book tables its query reads (dbENC/dbDET
''' names) and lets the user give the table that takes each one's place. QueryResult is the query
''' with the replacements made.
''' </summary>
Public Class frmRemplaceBooksinWS
	Inherits Form

	''' <summary>
	''' A Nothing query is stored as "", so the regex scan and the replacements always work on a
	''' string.
	''' </summary>
	Private ReadOnly m_Query As String
	Private ReadOnly grdTablas As New DataGridView()
	Private WithEvents btnAceptar As New Button()
	Private WithEvents btnCancelar As New Button()
	Private m_SeleccionOk As Boolean = False
	''' <summary>
	''' Holds "" until Aceptar runs; callers read it only after SeleccionOk is True.
	''' </summary>
	Private m_QueryResult As String = ""

	Public ReadOnly Property SeleccionOk() As Boolean
		Get
			Return m_SeleccionOk
		End Get
	End Property

	Public ReadOnly Property QueryResult() As String
		Get
			Return m_QueryResult
		End Get
	End Property

	Public Sub New(ByVal ReportQuery As String, ByVal ReportChain As String, ByVal dtReport As DataTable)
		MyBase.New()
		m_Query = If(ReportQuery, "")
		Me.Text = "Reemplazar books del reporte"
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.Size = New System.Drawing.Size(480, 320)
		' Two string columns. Reemplazo starts equal to Tabla, so a row the user leaves untouched
		' rewrites the name to itself.
		Dim tables As New DataTable()
		tables.Columns.Add("Tabla", GetType(String))
		tables.Columns.Add("Reemplazo", GetType(String))
		' Matches whole words made of db, then ENC or DET, then digits, in any letter case. In
		' "FROM dbENC12 e JOIN dbDET12 d" it finds dbENC12 and dbDET12, but the word boundaries
		' reject dbENC12x and mydbDET3.
		For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(m_Query, "\bdb(ENC|DET)\d+\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
			' Keeps one row per table name even when the query names it several times. DataTable
			' comparisons ignore case by default, so dbenc12 and dbENC12 share one row with the
			' first spelling seen.
			If tables.Select("Tabla = '" & m.Value & "'").Length = 0 Then tables.Rows.Add(m.Value, m.Value)
		Next
		' The bound grid generates one column per DataTable column, so both Tabla and Reemplazo
		' are shown. Turning off the new-row line keeps the list to names found in the query.
		grdTablas.DataSource = tables
		grdTablas.Dock = DockStyle.Fill
		grdTablas.AllowUserToAddRows = False
		Dim buttons As New Panel() With {.Dock = DockStyle.Bottom, .Height = 36}
		btnAceptar.Text = "Aceptar"
		btnAceptar.SetBounds(8, 6, 90, 24)
		btnCancelar.Text = "Cancelar"
		btnCancelar.SetBounds(104, 6, 90, 24)
		buttons.Controls.AddRange(New Control() {btnAceptar, btnCancelar})
		Me.Controls.Add(grdTablas)
		Me.Controls.Add(buttons)
	End Sub

	Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
		Dim result As String = m_Query
		' Reads the bound DataTable, which holds the user's edits made in the grid.
		For Each row As DataRow In CType(grdTablas.DataSource, DataTable).Rows
			Dim target As String = row("Reemplazo").ToString().Trim()
			' A blank replacement keeps the original name. Each rewrite is whole-word and
			' case-insensitive and is applied to the running result in row order. So with rows
			' dbENC1 to dbENC2 and then dbENC2 to dbENC9, both names end as dbENC9.
			If target <> String.Empty Then result = System.Text.RegularExpressions.Regex.Replace(result, "\b" & row("Tabla").ToString() & "\b", target, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
		Next
		m_QueryResult = result
		' The flag and QueryResult are both set before Close, so they agree when the caller reads
		' them.
		m_SeleccionOk = True
		Me.Close()
	End Sub

	Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
		m_SeleccionOk = False
		Me.Close()
	End Sub

End Class

End Namespace
