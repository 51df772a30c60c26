<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESP130011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESP130011))
        Me.MediumImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.PermissionConfigPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.BackupSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.RestoreSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MediumImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PermissionConfigPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PermissionConfigPanelControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(448, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LabelControl4)
        Me.ClientPanel.Controls.Add(Me.PermissionConfigPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(448, 172)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'MediumImageCollection
        '
        Me.MediumImageCollection.ImageSize = New System.Drawing.Size(24, 24)
        Me.MediumImageCollection.ImageStream = CType(resources.GetObject("MediumImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.MediumImageCollection.Images.SetKeyName(0, "Calculator.png")
        Me.MediumImageCollection.Images.SetKeyName(1, "Mail.png")
        Me.MediumImageCollection.Images.SetKeyName(2, "Minetra2.png")
        Me.MediumImageCollection.Images.SetKeyName(3, "Calendar.png")
        Me.MediumImageCollection.Images.SetKeyName(4, "Question.png")
        Me.MediumImageCollection.Images.SetKeyName(5, "Key 3.png")
        Me.MediumImageCollection.Images.SetKeyName(6, "exit_32_hot.png")
        Me.MediumImageCollection.Images.SetKeyName(7, "confg_32.png")
        Me.MediumImageCollection.Images.SetKeyName(8, "Books Check.png")
        Me.MediumImageCollection.Images.SetKeyName(9, "Bank User Security.png")
        Me.MediumImageCollection.Images.SetKeyName(10, "Group 5.png")
        Me.MediumImageCollection.Images.SetKeyName(11, "Window Configuration.png")
        Me.MediumImageCollection.Images.SetKeyName(12, "Data 1 Progress.png")
        Me.MediumImageCollection.Images.SetKeyName(13, "Task.png")
        Me.MediumImageCollection.Images.SetKeyName(14, "File Documents Edit.png")
        Me.MediumImageCollection.Images.SetKeyName(15, "Menu.png")
        Me.MediumImageCollection.Images.SetKeyName(16, "Card Visa.png")
        Me.MediumImageCollection.Images.SetKeyName(17, "Credit Card.png")
        Me.MediumImageCollection.Images.SetKeyName(18, "Contact 3.png")
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Location = New System.Drawing.Point(49, 30)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(135, 13)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Opciones de Respaldos :"
        '
        'PermissionConfigPanelControl
        '
        Me.PermissionConfigPanelControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.PermissionConfigPanelControl.Controls.Add(Me.BackupSimpleButton)
        Me.PermissionConfigPanelControl.Controls.Add(Me.RestoreSimpleButton)
        Me.PermissionConfigPanelControl.Controls.Add(Me.LabelControl15)
        Me.PermissionConfigPanelControl.Controls.Add(Me.LabelControl16)
        Me.PermissionConfigPanelControl.Location = New System.Drawing.Point(49, 51)
        Me.PermissionConfigPanelControl.Name = "PermissionConfigPanelControl"
        Me.PermissionConfigPanelControl.Size = New System.Drawing.Size(350, 91)
        Me.PermissionConfigPanelControl.TabIndex = 13
        '
        'BackupSimpleButton
        '
        Me.BackupSimpleButton.ImageIndex = 12
        Me.BackupSimpleButton.ImageList = Me.MediumImageCollection
        Me.BackupSimpleButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BackupSimpleButton.Location = New System.Drawing.Point(14, 31)
        Me.BackupSimpleButton.Name = "BackupSimpleButton"
        Me.BackupSimpleButton.Size = New System.Drawing.Size(42, 23)
        Me.BackupSimpleButton.TabIndex = 33
        '
        'RestoreSimpleButton
        '
        Me.RestoreSimpleButton.ImageIndex = 7
        Me.RestoreSimpleButton.ImageList = Me.MediumImageCollection
        Me.RestoreSimpleButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.RestoreSimpleButton.Location = New System.Drawing.Point(14, 64)
        Me.RestoreSimpleButton.Name = "RestoreSimpleButton"
        Me.RestoreSimpleButton.Size = New System.Drawing.Size(42, 23)
        Me.RestoreSimpleButton.TabIndex = 35
        Me.RestoreSimpleButton.Visible = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Location = New System.Drawing.Point(87, 68)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(158, 14)
        Me.LabelControl15.TabIndex = 49
        Me.LabelControl15.Text = "Realizar una Restauracion"
        Me.LabelControl15.Visible = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Location = New System.Drawing.Point(87, 31)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(170, 14)
        Me.LabelControl16.TabIndex = 48
        Me.LabelControl16.Text = "Realizar Respaldo de la BDD"
        '
        'xESP130011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 252)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xESP130011"
        Me.Text = "Proceso de Respaldos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MediumImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PermissionConfigPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PermissionConfigPanelControl.ResumeLayout(False)
        Me.PermissionConfigPanelControl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MediumImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PermissionConfigPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BackupSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RestoreSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
End Class
