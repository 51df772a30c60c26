' User control for one prompt row. The constructor stores the host panel and reads the prompt
' number, help id and list order from a data row, and addControl stacks the control under the
' panel's existing children. In selection mode, pressing F4 in the textbox opens a help list for
' the help id and copies the chosen value in.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.EVRERA

Namespace eBook
Public Class CTRL_PARTBOOK

	Public Sub New(ByVal pnlAreaTrabajo As Panel, ByVal RowPrompt As DataRow)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.pnlAreatrabajo_ = pnlAreaTrabajo
		'Gets rowprompt
		If RowPrompt IsNot Nothing AndAlso Not IsDBNull(RowPrompt.Item("NUM_DOC")) AndAlso Not IsDBNull(RowPrompt.Item("HELPID")) AndAlso Not IsDBNull(RowPrompt.Item("LISTORDER")) Then
			Me.idPrompt_ = CType(RowPrompt.Item("NUM_DOC"), Integer)
			Me.idHelp_ = CType(RowPrompt.Item("HELPID"), Integer)
			Me.listOrder_ = CType(RowPrompt.Item("LISTORDER"), Integer)
		End If
		'Add any initialization after the InitializeComponent() call

	End Sub

	Private pnlAreatrabajo_ As Panel
	Private viewchkPreguntar_ As Boolean = True
	Private viewtxtSeleccion_ As Boolean = False
	Private idPrompt_ As Integer
	Private idHelp_ As Integer
	Private listOrder_ As Integer

	''' <summary>
	''' Only True has an effect, hiding the checkbox and showing the textbox; False just stores the
	''' flag and leaves visibility unchanged.
	''' </summary>
	Public WriteOnly Property ViewSeleccion() As Boolean
		Set(ByVal Value As Boolean)
			Me.viewtxtSeleccion_ = Value
			If Me.viewtxtSeleccion_ Then
				Me.viewchkPreguntar_ = False
				Me.chkPreguntar.Visible = False
				Me.txtSeleccion.Visible = True
			End If

		End Set
	End Property

	Public Property IdPrompt() As Integer
		Get
			Return Me.idPrompt_
		End Get
		Set(ByVal Value As Integer)
			Me.idPrompt_ = Value
		End Set
	End Property

	Public Property IdHelp() As Integer
		Get
			Return Me.idHelp_
		End Get
		Set(ByVal Value As Integer)
			Me.idHelp_ = Value
		End Set
	End Property

	Public Property listOrder() As Integer
		Get
			Return Me.listOrder_
		End Get
		Set(ByVal Value As Integer)
			Me.listOrder_ = Value
		End Set
	End Property

	Public Sub addControl()
		Try
			' The position is taken before the Add, so with two rows already present the new one
			' lands at y = 2 * 25 = 50.
			Me.Location = New System.Drawing.Point(10, ControlCount() * 25)
			Me.pnlAreatrabajo_.Controls.Add(Me)
		Catch ex As Exception
			MessageBox.Show("Error en la función CTRL_PARTBOOK.addControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

	End Sub

	Private Sub txtSeleccion_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeleccion.GotFocus
		' Assumes the panel's form is a frmInputRepPrompts; the hint goes to the status bar's
		' second panel.
		CType(Me.pnlAreatrabajo_.FindForm(), frmInputRepPrompts).stabar.Panels(1).Text() = "<F4> Para obtener ayuda"
	End Sub

	Private Sub txtSeleccion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSeleccion.KeyDown
		' Only F4 uses the help object; the chosen row's CAMPO1 value is trimmed into the box, and
		' a Nothing result leaves the text unchanged.
		Dim tabEst As New CLS_TAB_EST(Me.idHelp_), rowsel As DataRow
		If e.KeyCode = Keys.F4 Then
			rowsel = tabEst.showSimpleHelp()
			If rowsel IsNot Nothing Then txtSeleccion.Text = rowsel(tabEst.CAMPO1).ToString.Trim
		End If
	End Sub

	''' <summary>
	''' With no panel, or after a caught error, the function ends without a Return and yields 0.
	''' </summary>
	Public Function ControlCount() As Integer
		Dim cont As Integer = 0
		Try
			If Me.pnlAreatrabajo_ IsNot Nothing Then
				For Each child As System.Windows.Forms.Control In Me.pnlAreatrabajo_.Controls
					Dim ctrl As CTRL_PARTBOOK = CType(child, CTRL_PARTBOOK)
					cont += 1
				Next
				Return cont
			End If
		Catch ex As Exception
			MessageBox.Show("Error en la función CTRL_PARTBOOK.ControlCount(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Function

End Class

End Namespace
