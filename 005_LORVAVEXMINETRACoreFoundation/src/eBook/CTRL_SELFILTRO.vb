' A filter row control placed in a work panel, with two set-up paths. The first constructor takes
' a CTRL_FILTRO, and addControl copies that filter's field caption, operator list and selection,
' plus any environment-variable value, into this row. The second constructor takes the
' description, operator, field type, help table and field name as strings, for header search.
' Either way the row is stacked under the panel's existing children, the value box blocks
' non-numeric keys for NUMERO fields, and F4 or a double-click lists the field's distinct values
' and writes the chosen one back. The status bar shows an F4 hint while the value box has focus.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
Public Class CTRL_SELFILTRO

	'Constructores
	Public Sub New(ByVal pnlAreatrabajo As Panel, ByVal ctrlFiltro As CTRL_FILTRO, ByVal stabar As StatusBar)
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Me._pnlAreaTrabajo = pnlAreatrabajo
		' In this mode the string fields stay Nothing, and addControl and the event handlers read
		' everything from the CTRL_FILTRO instead.
		Me._ctrlFiltro = ctrlFiltro
		Me._stabar = stabar
	End Sub
	'Constructor para la búsqueda de encabezados
	Public Sub New(ByVal pnlAreatrabajo As Panel, ByVal nomFiltro As String, ByVal descFiltro As String, ByVal Compara As String, ByVal tipoCampo As String, ByVal tablaAyuda As String, ByVal Campo As String, ByVal stabar As StatusBar)
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		Me._pnlAreaTrabajo = pnlAreatrabajo
		' No CTRL_FILTRO is kept here, so every later step falls back to these strings; a blank
		' help table or field name turns off the F4 lookup.
		Me._nomFiltro = nomFiltro
		Me._descFiltro = descFiltro
		Me._compara = Compara
		Me._tablaAyuda = tablaAyuda
		Me._nomCampo = Campo
		Me._tipoCampo = tipoCampo
		Me._stabar = stabar
	End Sub

	Private _stabar As StatusBar
	Private _pnlAreaTrabajo As Panel
	Private _ctrlFiltro As CTRL_FILTRO
	Private _nomFiltro, _descFiltro, _tipoCampo, _tablaAyuda, _nomCampo, _compara As String

	Public Property nomFiltro() As String
		Get
			Return Me._nomFiltro
		End Get
		Set(ByVal Value As String)
			Me._nomFiltro = Value
		End Set
	End Property

	Public Property descFiltro() As String
		Get
			Return Me._descFiltro
		End Get
		Set(ByVal Value As String)
			Me._descFiltro = Value
			'Agregar esto para que se vea el campo por el cual me filtro
			Me.txtNomCampo.Text() = Me._descFiltro
		End Set
	End Property

	Public Property tipoCampo() As String
		Get
			Return Me._tipoCampo
		End Get
		Set(ByVal Value As String)
			Me._tipoCampo = Value

		End Set
	End Property

	Public Property Compara() As String
		Get
			Return Me._compara
		End Get
		Set(ByVal Value As String)
			Me._compara = Value

		End Set
	End Property

	Public Property TablaAyuda() As String
		Get
			Return Me._tablaAyuda
		End Get
		Set(ByVal Value As String)
			Me._tablaAyuda = Value

		End Set
	End Property

	Public Property nomCampo() As String
		Get
			Return Me._nomCampo
		End Get
		Set(ByVal Value As String)
			Me._nomCampo = Value

		End Set
	End Property

	Public Property ctrlFiltro() As CTRL_FILTRO
		Get
			Return Me._ctrlFiltro
		End Get
		Set(ByVal Value As CTRL_FILTRO)
			Me._ctrlFiltro = Value
		End Set
	End Property

	Public Property pnlAreaTrabajo() As Panel
		Get
			Return Me._pnlAreaTrabajo
		End Get
		Set(ByVal Value As Panel)
			Me._pnlAreaTrabajo = Value
		End Set
	End Property

	Public Sub addControl()
		Try
			'Controles que se envian masivamente
			If Not Me._ctrlFiltro Is Nothing Then
				Me.txtNomCampo.Text() = Me._ctrlFiltro.txtCampo.Text()
				Me.cboCompara.DataSource() = Me._ctrlFiltro.cboOperador.DataSource()
				Me.cboCompara.DisplayMember() = Me._ctrlFiltro.cboOperador.DisplayMember()
				Me.cboCompara.ValueMember() = Me._ctrlFiltro.cboOperador.ValueMember()
				Me.cboCompara.SelectedIndex() = Me._ctrlFiltro.cboOperador.SelectedIndex()
				Me.cboCompara.Enabled = False

				' Only "FECHA" shows the date picker in this mode, whereas header mode also
				' accepts "DATETIME".
				If Me._ctrlFiltro.tipoCampo = "FECHA" Then
					Me.dtpFiltro.Visible = True
					Me.txtFiltro.Visible = False
					' Only a selection past the first entry pulls a value. A date is applied only
					' when IsDate accepts it, so a non-date value leaves the picker untouched.
					If Me._ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex > 0 Then
						Dim value As Object = CLS_EnvironmentVariables.GetEnvironmentVariableValue(Me._ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex)
						If value IsNot Nothing AndAlso IsDate(value) Then Me.dtpFiltro.Value() = CDate(value)
					End If
				Else
					Me.dtpFiltro.Visible = False
					Me.txtFiltro.Visible = True

					' Here any non-null value is written as text without a type check.
					If Me._ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex > 0 Then
						Dim value As Object = CLS_EnvironmentVariables.GetEnvironmentVariableValue(Me._ctrlFiltro.EnvironmentVariablesComboBoxEdit.SelectedIndex)
						If value IsNot Nothing Then Me.txtFiltro.Text() = value.ToString
					End If
				End If
			Else
				'Control que se envía para la búsqueda de encabezados
				If Me._descFiltro.Trim <> String.Empty AndAlso Me._tipoCampo.Trim <> String.Empty AndAlso Me._pnlAreaTrabajo IsNot Nothing Then
					Me.txtNomCampo.Text() = Me._descFiltro
					' The single fixed operator becomes the combo's only item and its shown text,
					' and the combo is then locked.
					Me.cboCompara.Items.Add(Me._compara)
					Me.cboCompara.Text() = Me._compara
					Me.cboCompara.Enabled() = False
					If Me._tipoCampo = "FECHA" OrElse Me._tipoCampo = "DATETIME" Then
						Me.dtpFiltro.Visible = True
						Me.txtFiltro.Visible = False
					Else
						Me.dtpFiltro.Visible = False
						Me.txtFiltro.Visible = True
					End If
				End If
			End If
			' The vertical slot comes from the rows already in the panel before this one is added:
			' with Height 30 and two rows present, y = 2 * 30 + 20 = 80.
			Me.Location = New System.Drawing.Point(25, Me.CountControles() * Me.Height + 20)
			Me._pnlAreaTrabajo.Controls.Add(Me)
		Catch ex As Exception
			MessageBox.Show("Error en la funcion addControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Sub

	''' <summary>
	''' For NUMERO fields, only characters that Char.IsNumber accepts and control keys such as
	''' Backspace get through; setting Handled drops the rest. The field type comes from the
	''' CTRL_FILTRO when present, else from the stored string.
	''' </summary>
	Private Sub txtFiltro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress
		If Not Me._ctrlFiltro Is Nothing Then
			If Me._ctrlFiltro.tipoCampo = "NUMERO" Then
				If Not Char.IsNumber(e.KeyChar()) AndAlso Not Char.IsControl(e.KeyChar()) Then
					e.Handled = True
				End If
			End If
		Else
			If Me._tipoCampo = "NUMERO" Then
				If Not Char.IsNumber(e.KeyChar()) AndAlso Not Char.IsControl(e.KeyChar()) Then
					e.Handled = True
				End If
			End If
		End If
	End Sub

	Private Sub txtFiltro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFiltro.KeyDown
		Me.performHelp(e)
	End Sub

	Private Sub txtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.GotFocus

		Try
			If Not Me._ctrlFiltro Is Nothing Then
				' Index 1 is the status bar's second panel. Bulk mode names the filter's
				' descCampos and header mode the description; header mode with no help table
				' leaves the text unchanged.
				Me._stabar.Panels(1).Text() = "<F4> Ayuda de " + Me._ctrlFiltro.descCampos
			ElseIf Me._tablaAyuda.Trim <> String.Empty Then
				Me._stabar.Panels(1).Text() = "<F4> Ayuda de " + Me._descFiltro
			End If
		Catch ex As Exception
			MessageBox.Show("Error en la funcion txtFiltro_GotFocus(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.Leave
		Try
			' Clearing on Leave keeps the F4 hint from outliving the focus.
			Me._stabar.Panels(1).Text() = ""
		Catch ex As Exception
			MessageBox.Show("Error en la funcion txtFiltro_Leave(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	Private Sub txtFiltro_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltro.DoubleClick
		Me.performHelp2()
	End Sub

	''' <summary>
	''' Any exception here is swallowed silently; errors raised inside performHelp2 are reported by
	''' that method's own handler.
	''' </summary>
	Private Sub performHelp(ByVal e As System.Windows.Forms.KeyEventArgs)
		Try
			If e.KeyCode = Keys.F4 Then
				Me.performHelp2()
			End If
		Catch ex As Exception
		End Try
	End Sub

	Private Sub performHelp2()
		Dim dtAyuda As DataTable, drAyuda As DataRow, strSql As String = ""

		Try
			If Not Me._ctrlFiltro Is Nothing Then
				' The field's distinct values come from a GROUP BY over rows with NUM_DOC > 0.
				' They are read from the Tab_Enc table when tipoSec is "E" and from Tab_Det
				' otherwise.
				strSql = "SELECT " + Me._ctrlFiltro.nomCampo() + " FROM " & IIf(Me._ctrlFiltro.tipoSec = "E", Me._ctrlFiltro.Tab_Enc(), Me._ctrlFiltro.Tab_Det())
				strSql &= " WHERE NUM_DOC > 0 GROUP BY " & Me._ctrlFiltro.nomCampo()

				dtAyuda = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
				If dtAyuda IsNot Nothing AndAlso dtAyuda.Rows.Count > 0 Then
					' An empty result skips the help window. The picked row's value for the field
					' is trimmed into the box, and a Nothing result leaves the text alone.
					drAyuda = Funciones.ayudaF4x_(dtAyuda, "", "Ayuda de " + Me._ctrlFiltro.descCampos(), Me._ctrlFiltro.nomCampo(), Me._ctrlFiltro.descCampos(), "", "", "", "", "", "")
					If drAyuda IsNot Nothing Then
						'Item Clave
						Me.txtFiltro.Text() = drAyuda(Me._ctrlFiltro.nomCampo()).ToString().Trim()
					End If
				End If
			Else
				'Se utiliza para cargar E/D en reportes a través de ayuda F4.
				If Me._tablaAyuda.Trim <> String.Empty AndAlso Me._nomCampo.Trim <> String.Empty Then
					' The same distinct-value query runs against the help table given to the
					' constructor; both the table and the field name must be non-blank.
					strSql = "SELECT " & Me._nomCampo & " FROM " & Me._tablaAyuda & " WHERE NUM_DOC > 0 GROUP BY " & Me._nomCampo

					dtAyuda = SqlHelper.ExecuteDatatable(strSql, [GLOBAL].CONFIG.CONN_STRING_BOOK)
					If dtAyuda IsNot Nothing AndAlso dtAyuda.Rows.Count > 0 Then
						drAyuda = Funciones.ayudaF4x_(dtAyuda, "", "Ayuda de " & Me._descFiltro, Me._nomCampo, Me._descFiltro, "", "", "", "", "", "")
						If drAyuda IsNot Nothing Then
							Me.txtFiltro.Text = drAyuda(Me._nomCampo).ToString().Trim()
						End If
					End If
				End If
			End If
		Catch ex As Exception
			MessageBox.Show("Error en la función CTRL_SELFILTRO.performHelp2(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Each child of the panel is cast to CTRL_SELFILTRO while counting. If that throws, the error
	''' is shown and the function ends without a Return, giving 0.
	''' </summary>
	Private Function CountControles() As Integer
		Try
			Dim cont As Integer = 0, ctrl_ As CTRL_SELFILTRO
			For Each child As Control In Me._pnlAreaTrabajo.Controls
				ctrl_ = CType(child, CTRL_SELFILTRO)
				cont += 1
			Next
			Return cont
		Catch ex As Exception
			MessageBox.Show("Error en la funcion CountControles(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Function

End Class
End Namespace
