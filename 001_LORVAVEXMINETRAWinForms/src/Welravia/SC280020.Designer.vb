Namespace Welravia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SC280020
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

    'Descartar reemplazos de formulario para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lstLog As System.Windows.Forms.ListBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaBar
        '
        Me.StaBar.Location = New System.Drawing.Point(0, 504)
        Me.StaBar.Size = New System.Drawing.Size(704, 24)
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(578, 32)
        Me.btnCancelar.Text = "      &Salir"
        '
        'lblTitulo
        '
        Me.lblTitulo.Size = New System.Drawing.Size(688, 30)
        Me.lblTitulo.Text = "VISUALIZAR BITACORA DE LISTA DE TAREAS"
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.lstLog)
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(690, 392)
        '
        'grpBotones
        '
        Me.grpBotones.Location = New System.Drawing.Point(0, 424)
        Me.grpBotones.Size = New System.Drawing.Size(690, 72)
        '
        'StbpnlMensaje
        '
        Me.StbpnlMensaje.Width = 538
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Size = New System.Drawing.Size(690, 496)
        '
        'lstLog
        '
        Me.lstLog.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLog.ItemHeight = 16
        Me.lstLog.Location = New System.Drawing.Point(8, 18)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(664, 356)
        Me.lstLog.TabIndex = 0
        '
        'SC280020
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 528)
        Me.Name = "SC280020"
        Me.Text = "Visualizar Bitacora de Lista de Tareas"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPantalla.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
