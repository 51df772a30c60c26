Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CLS_CamposReservadosxx
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public WithEvents lstCamposReservados As System.Windows.Forms.ListBox

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.lstCamposReservados = New System.Windows.Forms.ListBox()
    Me.SuspendLayout()
    '
    'lstCamposReservados
    '
    Me.lstCamposReservados.Items.AddRange(New Object() {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "IDDET", "ESTATUS_ACT", "CONT_ENC", "CONT_DET"})
    Me.lstCamposReservados.Location = New System.Drawing.Point(8, 8)
    Me.lstCamposReservados.Name = "lstCamposReservados"
    Me.lstCamposReservados.Size = New System.Drawing.Size(56, 17)
    Me.lstCamposReservados.TabIndex = 49
    '
    'CLS_CamposReservadosxx
    '
    Me.Controls.Add(Me.lstCamposReservados)
    Me.Name = "CLS_CamposReservadosxx"
    Me.Size = New System.Drawing.Size(72, 32)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
