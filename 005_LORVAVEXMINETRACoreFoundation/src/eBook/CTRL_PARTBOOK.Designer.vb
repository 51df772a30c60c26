Namespace eBook
Partial Public Class CTRL_PARTBOOK
	Inherits System.Windows.Forms.UserControl

	'Form overrides dispose to clean up the component list.
	Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public WithEvents lblPrompt As System.Windows.Forms.Label
	Public WithEvents txtSeleccion As System.Windows.Forms.TextBox
	Public WithEvents chkPreguntar As System.Windows.Forms.CheckBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.lblPrompt = New System.Windows.Forms.Label()
		Me.txtSeleccion = New System.Windows.Forms.TextBox()
		Me.chkPreguntar = New System.Windows.Forms.CheckBox()
		Me.SuspendLayout()
		'
		'lblPrompt
		'
		Me.lblPrompt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPrompt.Location = New System.Drawing.Point(8, 8)
		Me.lblPrompt.Name = "lblPrompt"
		Me.lblPrompt.Size = New System.Drawing.Size(136, 16)
		Me.lblPrompt.TabIndex = 0
		Me.lblPrompt.Text = "Label1"
		'
		'txtSeleccion
		'
		Me.txtSeleccion.Location = New System.Drawing.Point(152, 8)
		Me.txtSeleccion.Name = "txtSeleccion"
		Me.txtSeleccion.Size = New System.Drawing.Size(176, 20)
		Me.txtSeleccion.TabIndex = 1
		Me.txtSeleccion.Text = ""
		Me.txtSeleccion.Visible = False
		'
		'chkPreguntar
		'
		Me.chkPreguntar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPreguntar.Location = New System.Drawing.Point(160, 8)
		Me.chkPreguntar.Name = "chkPreguntar"
		Me.chkPreguntar.Size = New System.Drawing.Size(144, 16)
		Me.chkPreguntar.TabIndex = 2
		Me.chkPreguntar.Text = "Preguntar"
		'
		'CTRL_PARTBOOK
		'
		Me.Controls.Add(Me.chkPreguntar)
		Me.Controls.Add(Me.txtSeleccion)
		Me.Controls.Add(Me.lblPrompt)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "CTRL_PARTBOOK"
		Me.Size = New System.Drawing.Size(336, 32)
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace
