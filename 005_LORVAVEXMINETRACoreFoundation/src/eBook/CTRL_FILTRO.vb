' Builds one filter row in code. The constructor creates the child controls at fixed positions
' inside a 760 by 32 user control placed at the given top, then adds the row to the panel. The
' field's type decides whether a text box or a date picker takes the value, and the close button
' removes the row from its parent.
Namespace eBook
''' <summary>
''' One filter definition row of a template: field, operator, AND/OR link, default value and
''' whether the value is asked when the filter runs. CTRL_SELFILTRO and frmFiltros read it.
''' </summary>
Public Class CTRL_FILTRO
	Inherits System.Windows.Forms.UserControl

	Public txtCampo As New TextBox()
	Public cboConcatena As New ComboBox()
	Public cboOperador As New ComboBox()
	Public EnvironmentVariablesComboBoxEdit As New ComboBox()
	Public txtFiltro As New TextBox()
	Public dtpFiltro As New DateTimePicker()
	Public chkPreguntar As New CheckBox()
	Public WithEvents btnCerrar As New Button()

	Public Property nomCampo As String = ""
	Public Property descCampos As String = ""
	Public Property tipoSec As String = ""
	Public Property tipoCampo As String = ""
	Public Property NombreFiltro As String = ""
	Public Property [OPERATOR] As String = ""
	Public Property Tab_Enc As String = ""
	Public Property Tab_Det As String = ""

	Public Sub New(ByVal pnlAreaTrabajo As Panel, ByVal dbFieldName As String, ByVal fieldDesc As String, ByVal secType As String, ByVal fieldBookType As String, ByVal top As Integer, ByVal index As Integer)
		MyBase.New()
		Me.nomCampo = dbFieldName
		Me.descCampos = fieldDesc
		Me.tipoSec = secType
		' Upper-cased so that "fecha" also selects the date picker below.
		Me.tipoCampo = fieldBookType.ToUpper()
		' Example: index 3 gives @FILTRO3 and the name CTRL_FILTRO3, so distinct indexes keep both
		' unique among the panel's rows.
		Me.NombreFiltro = "@FILTRO" & CStr(index)
		Me.Name = "CTRL_FILTRO" & CStr(index)
		Me.Size = New System.Drawing.Size(760, 32)
		Me.Location = New System.Drawing.Point(0, top)

		Me.cboConcatena.DropDownStyle = ComboBoxStyle.DropDownList
		Me.cboConcatena.Items.AddRange(New Object() {"Y", "O"})
		' The default link is the first item, Y.
		Me.cboConcatena.SelectedIndex = 0
		Me.cboConcatena.SetBounds(4, 6, 40, 20)

		Me.txtCampo.ReadOnly = True
		Me.txtCampo.Text = fieldDesc
		Me.txtCampo.SetBounds(48, 6, 180, 20)

		Dim operators As New DataTable()
		operators.Columns.Add("OPERADOR")
		For Each op As String In New String() {"=", "<>", ">", ">=", "<", "<="}
			operators.Rows.Add(op)
		Next
		Me.cboOperador.DropDownStyle = ComboBoxStyle.DropDownList
		' Display and value members are the same column, so SelectedValue is the operator text
		' itself.
		Me.cboOperador.DisplayMember = "OPERADOR"
		Me.cboOperador.ValueMember = "OPERADOR"
		Me.cboOperador.DataSource = operators
		Me.cboOperador.SetBounds(232, 6, 50, 20)

		Me.txtFiltro.SetBounds(286, 6, 180, 20)
		Me.dtpFiltro.Format = DateTimePickerFormat.Short
		Me.dtpFiltro.SetBounds(286, 6, 180, 20)
		' The text box and the date picker share the same bounds, and exactly one of them is
		' visible, chosen by tipoCampo.
		Me.txtFiltro.Visible = (Me.tipoCampo <> "FECHA")
		Me.dtpFiltro.Visible = (Me.tipoCampo = "FECHA")

		Me.EnvironmentVariablesComboBoxEdit.DropDownStyle = ComboBoxStyle.DropDownList
		' One item per value, so that SelectedIndex is the variable's value.
		For v As Integer = 0 To Common.EntityObjects.CLS_EnvironmentVariables.eVariable.ListOfParty
			Me.EnvironmentVariablesComboBoxEdit.Items.Add([Enum].GetName(GetType(Common.EntityObjects.CLS_EnvironmentVariables.eVariable), v))
		Next
		Me.EnvironmentVariablesComboBoxEdit.SelectedIndex = 0
		Me.EnvironmentVariablesComboBoxEdit.SetBounds(470, 6, 140, 20)

		Me.chkPreguntar.Text = "Preguntar"
		Me.chkPreguntar.SetBounds(614, 6, 90, 20)
		Me.btnCerrar.Text = "X"
		Me.btnCerrar.SetBounds(708, 5, 24, 22)

		Me.Controls.AddRange(New Control() {Me.cboConcatena, Me.txtCampo, Me.cboOperador, Me.txtFiltro, Me.dtpFiltro, Me.EnvironmentVariablesComboBoxEdit, Me.chkPreguntar, Me.btnCerrar})
		' With no panel the row is built but not shown, and the caller must add it.
		If pnlAreaTrabajo IsNot Nothing Then pnlAreaTrabajo.Controls.Add(Me)
	End Sub

	Public Property DisplayBotonCerrar() As Boolean
		Get
			' Visible reads False while the row itself is not displayed, even after it has been
			' set to True; the same holds for DisplaychkPreguntar.
			Return Me.btnCerrar.Visible
		End Get
		Set(ByVal value As Boolean)
			Me.btnCerrar.Visible = value
		End Set
	End Property

	Public Property DisplaychkPreguntar() As Boolean
		Get
			Return Me.chkPreguntar.Visible
		End Get
		Set(ByVal value As Boolean)
			Me.chkPreguntar.Visible = value
		End Set
	End Property

	Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
		' Only this row is removed. Nothing re-stacks the remaining rows, so their tops keep
		' whatever gap it leaves.
		If Me.Parent IsNot Nothing Then Me.Parent.Controls.Remove(Me)
	End Sub

End Class
End Namespace
