'------------------------------------------------------------------------------
' 
' Clase                   : frmMenu02
' Descripcion de la clase : Clase de formulario para el menu de administracion de Licencias.
' 
' Descripcion
' Esta clase contiene el c_digo de interacci_n de los elementos del formulario llamado "MENU DE ADMINISTRACION DE LICENCIAS"
'------------------------------------------------------------------------------

''' <summary>
''' License administration menu. Both ways out dispose the form, and the payment button depends on
''' [GLOBAL].isMasterLicense as read at load time.
''' </summary>
Public Class frmMenu02
	Inherits System.Windows.Forms.Form

#Region "PROPIEDADES PRIVADAS DE LA CLASE"

	''' <summary>
	''' This has the same effect as Escape in frmMenu02_KeyDown: the instance is disposed, not just
	''' hidden.
	''' </summary>
	Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
		' ==========================================================================
		' FUNCION: btnsalir_Click
		' DESCRIPCION:
		'  Procedimiento para el boton de salir del menu..
		'	
		' ENTRADAS:
		'  La identificacion del objeto sender y la informacion de eventos e.
		' SALIDAS:
		'  Ninguna
		'===========================================================================
		'Se cierra el menu
		Me.Dispose()
	End Sub

	Private Sub btnPayConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayConfirm.Click
		' ==========================================================================
		' FUNCION: btnPayConfirm_Click
		' DESCRIPCION:
		'  Manda a llamar al formualario frmLicensePayment
		'	
		' ENTRADAS:
		'  La identificacion del objeto sender y la informacion de eventos e.
		' SALIDAS:
		'  Ninguna
		'===========================================================================
		Dim frmPayConf As New frmLicensePayment

		frmPayConf.ShowDialog()
		' A form shown with ShowDialog is only hidden when it closes, so it is disposed here once
		' the dialog returns.
		frmPayConf.Dispose()
	End Sub

	''' <summary>
	''' Process.Start with a URL hands it to the default browser, and the menu stays open.
	''' </summary>
	Private Sub btnClientAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientAdm.Click
		' ==========================================================================
		' FUNCION: btnClientAdm_Click
		' DESCRIPCION:
		'  Manda a llamar al formualario web para el alta de licencias
		'	
		' ENTRADAS:
		'  La identificacion del objeto sender y la informacion de eventos e.
		' SALIDAS:
		'  Ninguna
		'===========================================================================
		'Se muestra la pagina web. Alta de Licencias
		System.Diagnostics.Process.Start("http://www.vendor.example/licensing/default.aspx")
	End Sub

	Private Sub btnProjectAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectAdm.Click
		' ==========================================================================
		' FUNCION: btnProjectAdm_Click
		' DESCRIPCION:
		'  Manda a llamar al formualario web de reportes de licencias
		'	
		' ENTRADAS:
		'  La identificacion del objeto sender y la informacion de eventos e.
		' SALIDAS:
		'  Ninguna
		'===========================================================================
		'Se muestra la pagina web de reportes de licencias
		System.Diagnostics.Process.Start("http://www.vendor.example/licensing/sponsorelicense.aspx")
	End Sub
#End Region

#Region "OTROS EVENTOS"
	''' <summary>
	''' The payment button starts enabled. Only a value of exactly 0 disables it; any other value
	''' leaves it enabled.
	''' </summary>
	Private Sub frmMenu02_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' ==========================================================================
		' FUNCION: frmMenu02_Load
		' DESCRIPCION:
		'  Habilita la opcion de pago de licencias solo si se trata de una licencia maestra
		'	
		' ENTRADAS:
		'  La identificacion del objeto sender y la informacion de eventos e.
		' SALIDAS:
		'  Ninguna
		'===========================================================================
		If [GLOBAL].isMasterLicense = 0 Then
			'Se desabilita el boton de pagos (se manipula via web)
			btnPayConfirm.Enabled = False
		End If
	End Sub

	''' <summary>
	''' KeyPreview is True on the form, so this runs for Escape even while a button has focus.
	''' </summary>
	Private Sub frmMenu02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' ==========================================================================
		' FUNCION: frmMenu02_KeyDown
		' DESCRIPCION:
		'  Cierra el menu al presionar la tecla Escape.
		'	
		' ENTRADAS:
		'  La identificacion del objeto sender y la informacion de eventos e.
		' SALIDAS:
		'  Ninguna
		'===========================================================================
		'Se pregunta si se presiona la tecla scape
		If e.KeyCode = Keys.Escape Then
			' Disposing destroys this instance, so reopening the menu needs a new frmMenu02.
			Me.Dispose()
		End If
	End Sub
#End Region

End Class
