Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC620010
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvAsignacion = New System.Windows.Forms.DataGridView()
        Me.lstSourceFields = New System.Windows.Forms.ListBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SourceFieldNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetFieldNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DsGeneralTables = New System.Data.DataSet()
        CType(Me.dgvAsignacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsGeneralTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAsignacion
        '
        Me.dgvAsignacion.Name = "dgvAsignacion"
        Me.dgvAsignacion.Location = New System.Drawing.Point(12, 12)
        Me.dgvAsignacion.Size = New System.Drawing.Size(380, 300)
        Me.dgvAsignacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAsignacion.AutoGenerateColumns = False
        Me.dgvAsignacion.AllowUserToAddRows = False
        Me.dgvAsignacion.AllowUserToDeleteRows = False
        Me.dgvAsignacion.TabIndex = 0
        Me.dgvAsignacion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SourceFieldNameDataGridViewTextBoxColumn, Me.TargetFieldNameDataGridViewTextBoxColumn})
        '
        'lstSourceFields
        '
        Me.lstSourceFields.Name = "lstSourceFields"
        Me.lstSourceFields.Location = New System.Drawing.Point(400, 12)
        Me.lstSourceFields.Size = New System.Drawing.Size(188, 300)
        Me.lstSourceFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSourceFields.TabIndex = 1
        '
        'btnAceptar
        '
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(422, 324)
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(508, 324)
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.TabIndex = 3
        '
        'SourceFieldNameDataGridViewTextBoxColumn
        '
        Me.SourceFieldNameDataGridViewTextBoxColumn.Name = "SourceFieldNameDataGridViewTextBoxColumn"
        Me.SourceFieldNameDataGridViewTextBoxColumn.DataPropertyName = "sourcefieldname"
        Me.SourceFieldNameDataGridViewTextBoxColumn.Width = 170
        Me.SourceFieldNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TargetFieldNameDataGridViewTextBoxColumn
        '
        Me.TargetFieldNameDataGridViewTextBoxColumn.Name = "TargetFieldNameDataGridViewTextBoxColumn"
        Me.TargetFieldNameDataGridViewTextBoxColumn.DataPropertyName = "targetfieldname"
        Me.TargetFieldNameDataGridViewTextBoxColumn.Width = 170
        Me.TargetFieldNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DsGeneralTables
        '
        Me.DsGeneralTables.DataSetName = "DsGeneralTables"
        '
        'EC620010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 360)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lstSourceFields)
        Me.Controls.Add(Me.dgvAsignacion)
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "EC620010"
        Me.Text = "Asignación de campos"
        CType(Me.dgvAsignacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsGeneralTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents dgvAsignacion As System.Windows.Forms.DataGridView
    Friend WithEvents lstSourceFields As System.Windows.Forms.ListBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents SourceFieldNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TargetFieldNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DsGeneralTables As System.Data.DataSet
End Class
End Namespace
