Namespace Welravia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SC240020
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    Friend WithEvents pnlTitulo As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlCenter As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnNextStep As System.Windows.Forms.Button
    Friend WithEvents lsvTaskList As System.Windows.Forms.ListView
    Friend WithEvents btnResetList As System.Windows.Forms.Button
    Friend WithEvents lblTaskListName As System.Windows.Forms.Label
    Friend WithEvents btnExecuteSeq As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnViewLog As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SC240020))
        Me.pnlTitulo = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCenter = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblTaskListName = New System.Windows.Forms.Label()
        Me.lsvTaskList = New System.Windows.Forms.ListView()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnViewLog = New System.Windows.Forms.Button()
        Me.btnExecuteSeq = New System.Windows.Forms.Button()
        Me.btnResetList = New System.Windows.Forms.Button()
        Me.btnNextStep = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.pnlTitulo.SuspendLayout()
        Me.pnlCenter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitulo
        '
        Me.pnlTitulo.BackgroundImage = CType(resources.GetObject("pnlTitulo.BackgroundImage"), System.Drawing.Image)
        Me.pnlTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitulo.Controls.Add(Me.Label1)
        Me.pnlTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitulo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitulo.Name = "pnlTitulo"
        Me.pnlTitulo.Size = New System.Drawing.Size(704, 32)
        Me.pnlTitulo.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(702, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "EJECUCION DE LISTA DE TAREAS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCenter
        '
        Me.pnlCenter.Controls.Add(Me.Panel1)
        Me.pnlCenter.Controls.Add(Me.lblTaskListName)
        Me.pnlCenter.Controls.Add(Me.lsvTaskList)
        Me.pnlCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCenter.Location = New System.Drawing.Point(0, 32)
        Me.pnlCenter.Name = "pnlCenter"
        Me.pnlCenter.Size = New System.Drawing.Size(704, 496)
        Me.pnlCenter.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Location = New System.Drawing.Point(181, 210)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(343, 77)
        Me.Panel1.TabIndex = 14
        Me.Panel1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(7, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(206, 18)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Procesando Información..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 32)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(317, 30)
        Me.ProgressBar1.TabIndex = 0
        '
        'lblTaskListName
        '
        Me.lblTaskListName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTaskListName.Location = New System.Drawing.Point(23, 10)
        Me.lblTaskListName.Name = "lblTaskListName"
        Me.lblTaskListName.Size = New System.Drawing.Size(658, 23)
        Me.lblTaskListName.TabIndex = 2
        '
        'lsvTaskList
        '
        Me.lsvTaskList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvTaskList.HideSelection = False
        Me.lsvTaskList.Location = New System.Drawing.Point(23, 38)
        Me.lsvTaskList.MultiSelect = False
        Me.lsvTaskList.Name = "lsvTaskList"
        Me.lsvTaskList.Size = New System.Drawing.Size(658, 370)
        Me.lsvTaskList.TabIndex = 1
        Me.lsvTaskList.UseCompatibleStateImageBehavior = False
        Me.lsvTaskList.View = System.Windows.Forms.View.List
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnViewLog)
        Me.pnlBottom.Controls.Add(Me.btnExecuteSeq)
        Me.pnlBottom.Controls.Add(Me.btnResetList)
        Me.pnlBottom.Controls.Add(Me.btnNextStep)
        Me.pnlBottom.Controls.Add(Me.btnSalir)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 456)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(704, 72)
        Me.pnlBottom.TabIndex = 1
        '
        'btnViewLog
        '
        Me.btnViewLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnViewLog.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewLog.Location = New System.Drawing.Point(6, 18)
        Me.btnViewLog.Name = "btnViewLog"
        Me.btnViewLog.Size = New System.Drawing.Size(104, 36)
        Me.btnViewLog.TabIndex = 0
        Me.btnViewLog.Text = "&Ver Bitacora"
        '
        'btnExecuteSeq
        '
        Me.btnExecuteSeq.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecuteSeq.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExecuteSeq.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteSeq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecuteSeq.Location = New System.Drawing.Point(374, 18)
        Me.btnExecuteSeq.Name = "btnExecuteSeq"
        Me.btnExecuteSeq.Size = New System.Drawing.Size(104, 36)
        Me.btnExecuteSeq.TabIndex = 1
        Me.btnExecuteSeq.Text = "&Ejecutar secuencial"
        '
        'btnResetList
        '
        Me.btnResetList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetList.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnResetList.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResetList.Location = New System.Drawing.Point(484, 18)
        Me.btnResetList.Name = "btnResetList"
        Me.btnResetList.Size = New System.Drawing.Size(104, 36)
        Me.btnResetList.TabIndex = 3
        Me.btnResetList.Text = "&Restablecer Lista"
        '
        'btnNextStep
        '
        Me.btnNextStep.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNextStep.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNextStep.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextStep.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNextStep.Location = New System.Drawing.Point(164, 20)
        Me.btnNextStep.Name = "btnNextStep"
        Me.btnNextStep.Size = New System.Drawing.Size(104, 36)
        Me.btnNextStep.TabIndex = 2
        Me.btnNextStep.Text = "&Ejecutar Paso Actual"
        Me.btnNextStep.Visible = False
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSalir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalir.Location = New System.Drawing.Point(592, 18)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(104, 36)
        Me.btnSalir.TabIndex = 4
        Me.btnSalir.Text = "     &Cancelar"
        '
        'SC240020
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 528)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlCenter)
        Me.Controls.Add(Me.pnlTitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "SC240020"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ejecucion de Lista de Tareas"
        Me.pnlTitulo.ResumeLayout(False)
        Me.pnlCenter.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
