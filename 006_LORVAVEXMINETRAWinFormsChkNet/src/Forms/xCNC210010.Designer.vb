Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCNC210010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCNC210010))
        Me.CreateProjectXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.CreateProjectXtraUserControl()
        Me.ValidateSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AcceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.ExpandCollapseItem.Name = ""
        Me.RibbonControl.Size = New System.Drawing.Size(657, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CancelSimpleButton)
        Me.ClientPanel.Controls.Add(Me.AcceptSimpleButton)
        Me.ClientPanel.Controls.Add(Me.ValidateSimpleButton)
        Me.ClientPanel.Controls.Add(Me.CreateProjectXtraUserControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(657, 344)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'CreateProjectXtraUserControl1
        '
        Me.CreateProjectXtraUserControl1.AllowSelectDatabaseCreation = False
        Me.CreateProjectXtraUserControl1.CreateDatabases = True
        Me.CreateProjectXtraUserControl1.LicenseInfo = Nothing
        Me.CreateProjectXtraUserControl1.Location = New System.Drawing.Point(91, 48)
        Me.CreateProjectXtraUserControl1.Name = "CreateProjectXtraUserControl1"
        Me.CreateProjectXtraUserControl1.ProjectInfo = Nothing
        Me.CreateProjectXtraUserControl1.ReadOnly = True
        Me.CreateProjectXtraUserControl1.Size = New System.Drawing.Size(467, 217)
        Me.CreateProjectXtraUserControl1.TabIndex = 0
        '
        'ValidateSimpleButton
        '
        Me.ValidateSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.ValidateSimpleButton.Location = New System.Drawing.Point(331, 257)
        Me.ValidateSimpleButton.Name = "ValidateSimpleButton"
        Me.ValidateSimpleButton.Size = New System.Drawing.Size(129, 23)
        Me.ValidateSimpleButton.TabIndex = 1
        Me.ValidateSimpleButton.Text = "Validar Configuración"
        '
        'AcceptSimpleButton
        '
        Me.AcceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.AcceptSimpleButton.Location = New System.Drawing.Point(467, 298)
        Me.AcceptSimpleButton.Name = "AcceptSimpleButton"
        Me.AcceptSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.AcceptSimpleButton.TabIndex = 2
        Me.AcceptSimpleButton.Text = "&Copiar"
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = My.Resources.Resources.Symbol_Delete_12x12
        Me.CancelSimpleButton.Location = New System.Drawing.Point(548, 298)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 3
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'xCNC210010
        '
        Me.AllowGenericDocumentation = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(657, 424)
        Me.Name = "xCNC210010"
        Me.Text = "COPIAR UN PROYECTO EXISTENTE"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CreateProjectXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.CreateProjectXtraUserControl
    Friend WithEvents ValidateSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AcceptSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
