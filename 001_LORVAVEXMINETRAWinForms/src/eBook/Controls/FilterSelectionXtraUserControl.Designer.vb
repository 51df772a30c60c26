Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterSelectionXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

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

    Friend WithEvents FilterValueDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents CompareOperatorLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents ds As System.Data.DataSet
    Public WithEvents dtOperadores As System.Data.DataTable
    Friend WithEvents OPERADOR As System.Data.DataColumn
    Friend WithEvents DESCRIPCION As System.Data.DataColumn
    Friend WithEvents FilterValueTextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents FieldNameTextEdit As DevExpress.XtraEditors.TextEdit

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.FieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FilterValueDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.CompareOperatorLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ds = New System.Data.DataSet()
        Me.dtOperadores = New System.Data.DataTable()
        Me.OPERADOR = New System.Data.DataColumn()
        Me.DESCRIPCION = New System.Data.DataColumn()
        Me.FilterValueTextEdit = New DevExpress.XtraEditors.ButtonEdit()
        CType(Me.FieldNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterValueDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterValueDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompareOperatorLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FieldNameTextEdit
        '
        Me.FieldNameTextEdit.EditValue = "txtNomCampo"
        Me.FieldNameTextEdit.Location = New System.Drawing.Point(15, 8)
        Me.FieldNameTextEdit.Name = "FieldNameTextEdit"
        Me.FieldNameTextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FieldNameTextEdit.Properties.Appearance.Options.UseFont = True
        Me.FieldNameTextEdit.Properties.Appearance.Options.UseTextOptions = True
        Me.FieldNameTextEdit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FieldNameTextEdit.Properties.ReadOnly = True
        Me.FieldNameTextEdit.Size = New System.Drawing.Size(211, 20)
        Me.FieldNameTextEdit.TabIndex = 7
        Me.FieldNameTextEdit.TabStop = False
        '
        'FilterValueDateEdit
        '
        Me.FilterValueDateEdit.EditValue = Nothing
        Me.FilterValueDateEdit.Location = New System.Drawing.Point(338, 8)
        Me.FilterValueDateEdit.Name = "FilterValueDateEdit"
        Me.FilterValueDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FilterValueDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FilterValueDateEdit.Size = New System.Drawing.Size(184, 20)
        Me.FilterValueDateEdit.TabIndex = 9
        '
        'CompareOperatorLookUpEdit
        '
        Me.CompareOperatorLookUpEdit.Location = New System.Drawing.Point(233, 8)
        Me.CompareOperatorLookUpEdit.Name = "CompareOperatorLookUpEdit"
        Me.CompareOperatorLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CompareOperatorLookUpEdit.Properties.DataSource = Me.ds
        Me.CompareOperatorLookUpEdit.Properties.DisplayMember = "Operadores.DESCRIPCION"
        Me.CompareOperatorLookUpEdit.Properties.NullText = ""
        Me.CompareOperatorLookUpEdit.Properties.ReadOnly = True
        Me.CompareOperatorLookUpEdit.Properties.ValueMember = "Operadores.OPERADOR"
        Me.CompareOperatorLookUpEdit.Size = New System.Drawing.Size(100, 20)
        Me.CompareOperatorLookUpEdit.TabIndex = 12
        Me.CompareOperatorLookUpEdit.TabStop = False
        '
        'ds
        '
        Me.ds.DataSetName = "NewDataSet"
        Me.ds.Locale = New System.Globalization.CultureInfo("es-MX")
        Me.ds.Tables.AddRange(New System.Data.DataTable() {Me.dtOperadores})
        '
        'dtOperadores
        '
        Me.dtOperadores.Columns.AddRange(New System.Data.DataColumn() {Me.OPERADOR, Me.DESCRIPCION})
        Me.dtOperadores.TableName = "Operadores"
        '
        'OPERADOR
        '
        Me.OPERADOR.ColumnName = "OPERADOR"
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.ColumnName = "DESCRIPCION"
        '
        'FilterValueTextEdit
        '
        Me.FilterValueTextEdit.Location = New System.Drawing.Point(339, 8)
        Me.FilterValueTextEdit.Name = "FilterValueTextEdit"
        Me.FilterValueTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FilterValueTextEdit.Size = New System.Drawing.Size(183, 20)
        ToolTipTitleItem1.Text = "Ayuda"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Selecciona la ayuda a utilizar para este campo."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.FilterValueTextEdit.SuperTip = SuperToolTip1
        Me.FilterValueTextEdit.TabIndex = 13
        '
        'FilterSelectionXtraUserControl
        '
        Me.Controls.Add(Me.FilterValueTextEdit)
        Me.Controls.Add(Me.FieldNameTextEdit)
        Me.Controls.Add(Me.FilterValueDateEdit)
        Me.Controls.Add(Me.CompareOperatorLookUpEdit)
        Me.Name = "FilterSelectionXtraUserControl"
        Me.Size = New System.Drawing.Size(533, 35)
        CType(Me.FieldNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterValueDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterValueDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompareOperatorLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtOperadores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
